' Records a customer's payment, either against one of their open sale invoices or, in loan mode,
' against a loan account, and can print a receipt afterwards. The user finds the customer by
' mobile number or by name. Showing ClientInfoLabel triggers its VisibleChanged handler, which
' fills InvoiceComboBox with invoices or loans, and picking an entry computes balanceamt or
' loanamt. save or saveemi then reloads the customer by mobile number, builds the receipt number
' from AppSettings and writes every row in one SQL Server Compact transaction on the shared
' connection cnte. After the commit an SMS may go out on a separate thread, PrintPayment may fill
' TmpPaymentReceipt and print it, and clearfields puts the form back in general mode. Form-level
' fields such as clientid, transactiontype, balanceamt, loanamt and flagchangeinvno carry state
' between these handlers, so lookup, selection and save must happen in that order.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Threading
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf
Imports System.Drawing.Printing
Imports System.Globalization

''' <summary>
''' Records a customer payment either against a sale invoice (transactiontype "General") or against
''' a loan ("EMI"). Each save writes the receipt counter, the payment row and the ledger credit,
''' plus any invoice or loan status changes, in one transaction.
''' </summary>
Public Class ClientPaymentForm

    ''' <summary>
    ''' Read once when the form instance is created. Besides cnte, it is used to open short-lived
    ''' separate connections: saveemi reads the loan schedule through one, and
    ''' printPoSPaymentReceipt reads the temp receipt table through another.
    ''' </summary>
    Dim conntstr As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' One connection shared by the whole form. Each method opens and closes it itself, except
    ''' SelectClientByName and GetInvoiceBalance, which expect it to be open already.
    ''' </summary>
    Dim cnte As New SqlCeConnection(conntstr)
    ''' <summary>
    ''' Set only when the typed name prefix matches more than one client, just before the selection
    ''' form is shown. It holds the trimmed prefix. It is Friend so that code outside this class can
    ''' read it.
    ''' </summary>
    Friend _clientSearchText As String = String.Empty
    ''' <summary>
    ''' Set to True together with _clientSearchText. Nothing in this class sets it back to False, so
    ''' once set it stays True for the life of the form instance.
    ''' </summary>
    Friend _multipleClientsFound As Boolean = False
    ''' <summary>
    ''' Id of the currently loaded client, kept as text. The mobile, name and Id lookups fill it,
    ''' and save/saveemi refill it. clearfields and the form's VisibleChanged handler empty it. The
    ''' invoice/loan list loaders, the SMS thread, PrintPreviewForm and the PoS ledger parameter all
    ''' read it, so it must be set before ClientInfoLabel is shown.
    ''' </summary>
    Dim clientid As String = String.Empty
    ''' <summary>
    ''' Becomes True the first time a balance is shown, and nothing in this class sets it back to
    ''' False. From then on, every text change in the mobile box or the customer box hides
    ''' ClientInfoLabel, and hiding the label resets the invoice/loan list.
    ''' </summary>
    Dim flagchangeinvno As Boolean = False
    ''' <summary>
    ''' clientname and the four fields below are filled only by the mobile-number lookup inside save
    ''' and saveemi. They feed the confirmation text, the PaymentRegister insert and the SMS, and
    ''' clearfields empties them after every successful save.
    ''' </summary>
    Dim clientname As String = String.Empty
    Dim clientaddress As String = String.Empty
    Dim clientcity As String = String.Empty
    Dim clientstate As String = String.Empty
    Dim clientmobileno As String = String.Empty
    ''' <summary>
    ''' Remaining balance of the chosen invoice. loadinvoiceamt and GetInvoiceBalance set it, and
    ''' hiding ClientInfoLabel sets it back to zero. save compares the typed amount against it to
    ''' decide whether the invoice becomes PAID.
    ''' </summary>
    Dim balanceamt As Decimal = 0.0
    ''' <summary>
    ''' Only "General" and "EMI" are handled by the save buttons and the invoice list; any other
    ''' value does nothing on save.
    ''' </summary>
    Dim transactiontype As String = "General"
    ''' <summary>
    ''' Outstanding amount of the chosen loan. Only loadloanbalamt sets it, so it keeps its last
    ''' value until another loan is chosen; neither clearfields nor hiding the label resets it.
    ''' </summary>
    Dim loanamt As Decimal = 0.0

    Private Sub ClientPaymentForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The window icon is the icon associated with the running executable, so the form shows
        ' the same icon as the application.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Users with the global date lock right cannot change the payment date.
        If UserRights.IsAllowed("global_date_lock", "View") Then DatePicker.Enabled = False
        ' Layout is suspended while buttons are hidden, moved and relabelled, and resumed at the
        ' end of Load, so the form lays out once.
        Me.SuspendLayout()
        ' When the dashboard is set not to ask about printing, the Print button is hidden and Save
        ' is moved to a fixed position on the form.
        If Not DashboardForm.AskUserToPrintReceipt Then
            PrintButton.Visible = False
            SaveButton.Location = New Point(666, 204)
        End If
        ' When the PrintFooter default is on, the General/Loan links are shown and the top message
        ' label is hidden. Only then can the user switch to loan mode.
        If Defaults.PrintFooter Then
            GeneralPaymentLink.Visible = True
            LoanPaymentLink.Visible = True
            TopMessageLabel.Visible = False
        End If
        ' This must run first, because it may close the form when the receipt settings are
        ' missing.
        loadinvoicenobyselecatedinvoice()
        ' loadclient opens and closes cnte itself. At this point loadinvoicenobyselecatedinvoice
        ' has already closed cnte again on every path.
        loadclient()
        ' Appends the bank names and the fixed payment modes after the designer's first item. This
        ' must run before SelectedIndex is set below.
        loadbank()
        ' Index 0 is "Cash", which disables and clears the transaction Id box through
        ' cmbpaymode_SelectedIndexChanged.
        PaymentModeComboBox.SelectedIndex = 0
        ' The currency symbol next to the amount box comes from application defaults. The same
        ' symbol is used in the balance labels and in the confirmation text.
        CurrencySignLabel.Text = Defaults.CurrencySymbol
        ' Focus starts in the mobile box, because the mobile number is the main way a client is
        ' found and is re-read at save time.
        MobileTextBox.Focus()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Rebinds the customer name list. It opens and closes cnte itself, so cnte must be closed when
    ''' this is called.
    ''' </summary>
    Sub loadclient()
        ClientComboBox.DataSource = Nothing
        Dim cla As New SqlCeDataAdapter
        Dim dts As New DataSet
        Dim sqls As String = Nothing

        ' DISTINCT collapses clients who share a full name into one entry. Which of them is used
        ' is decided later, by the count and name lookups or by the mobile number.
        sqls = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"

        ' Open is called without checking the state, so the method relies on cnte being closed on
        ' entry.
        cnte.Open()
        Dim cmds As New SqlCeCommand(sqls, cnte)
        cla.SelectCommand = cmds
        cla.Fill(dts)
        cla.Dispose()
        cmds.Dispose()
        cnte.Close()

        ' The handler is detached while the list is rebound, so binding does not trigger a client
        ' lookup.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf cmbclient_SelectedIndexChanged

        ClientComboBox.DataSource = dts.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ' The list is bound with no item chosen and an empty text box, so the user has to type or
        ' pick a name before any client lookup runs.
        ClientComboBox.SelectedIndex = -1
        ClientComboBox.Text = ""

        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf cmbclient_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Adds payment modes to PaymentModeComboBox. It is called only from Load; every further call
    ''' would append the same items again.
    ''' </summary>
    Sub loadbank()
        Dim dt As Data.DataTable
        ' The first column of each row in the "bank" lookup table becomes one list entry. An empty
        ' table adds no bank names, and only the fixed modes follow "Cash".
        dt = BillingData.LoadLookupTable("bank")
        Dim size As Integer = dt.Rows.Count

        ' Bank names are appended after the designer's "Cash" item and before the fixed modes, so
        ' "Cash" stays at index 0.
        For i As Integer = 0 To size - 1
            PaymentModeComboBox.Items.Add(dt.Rows(i).Item(0).ToString)
        Next

        ' These five strings must match the Case labels in cmbpaymode_SelectedIndexChanged, save
        ' and saveemi exactly. A renamed entry would fall into Case Else and be saved as a bank
        ' payment.
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")

    End Sub

    ''' <summary>
    ''' Reads the receipt settings to show the next counter in the title bar. It is called from Load
    ''' and again from clearfields after each save. It opens and closes cnte itself.
    ''' </summary>
    Private Sub loadinvoicenobyselecatedinvoice()
        Dim nextreceiptnumber As Integer
        Dim resetreceiptnumbermonthly As Boolean = False
        ' When ReceiptIDResetDate is null, the current time is used as the last reset date passed
        ' to the formatter.
        Dim lastresetdate As Date = Now

        cnte.Open()
        ' Only the first row of AppSettings is read; the settings are treated as a single row.
        Dim sqlsa = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
        Dim cmdinvoiceno As SqlCeCommand = New SqlCeCommand(sqlsa, cnte)
        Dim readerinvoiceno As SqlCeDataReader = cmdinvoiceno.ExecuteReader()

        If readerinvoiceno.Read Then

            ' A null ResetReceiptSeqMonthly leaves monthly reset off. CBool accepts the stored bit
            ' or boolean value.
            If Not readerinvoiceno("ResetReceiptSeqMonthly") Is DBNull.Value Then
                If CBool(readerinvoiceno("ResetReceiptSeqMonthly")) Then
                    resetreceiptnumbermonthly = True
                Else
                    resetreceiptnumbermonthly = False
                End If
            End If
            If Not readerinvoiceno("ReceiptIDResetDate") Is DBNull.Value Then
                lastresetdate = readerinvoiceno("ReceiptIDResetDate")
            End If

            ' Proceeds when at least one of the two columns is non-null.
            If Not (readerinvoiceno("ReceiptNoSeq") Is DBNull.Value) Or Not (readerinvoiceno("ReceiptNoFormat") Is DBNull.Value) Then

                ' The expanded template returned here is not kept; only the incremented counter is
                ' used for the title.
                Call TemplateFormatter.ExpandTemplate(readerinvoiceno("ReceiptNoSeq").ToString, readerinvoiceno("ReceiptNoFormat").ToString, resetreceiptnumbermonthly, lastresetdate)
                ' The raw ReceiptNoSeq value is passed as an object, together with the reset flag
                ' and date, so the formatter decides whether the sequence restarts for a new
                ' month.
                nextreceiptnumber = TemplateFormatter.IncrementCounter(readerinvoiceno("ReceiptNoSeq"), resetreceiptnumbermonthly, lastresetdate)

            Else
                ' Both the reader and cnte are closed before the message box appears, so the
                ' connection is free when Close runs.
                readerinvoiceno.Close()
                cnte.Close()
                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Closing from here runs during Load. The rest of the Load handler still executes
                ' after this returns.
                Me.Close()
                Exit Sub
            End If
        Else
            ' No settings row at all is treated the same way as unusable settings: the user is
            ' warned and the form closes.
            readerinvoiceno.Close()
            cnte.Close()
            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Normal path: the reader is closed before the connection, and nothing else is done with
        ' it.
        readerinvoiceno.Close()

        cnte.Close()

        ' Only the title is updated here; nothing is written to the database. The receipt number
        ' is fixed only when a save reads AppSettings inside its transaction.
        Me.Text = "Customer Payment Received - Receipt No. " & nextreceiptnumber

    End Sub

    ''' <summary>
    ''' Runs when the mobile box loses focus. Only the first client with that number is used.
    ''' </summary>
    Private Sub txtmobile_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MobileTextBox.Leave
        ' A blank or whitespace-only mobile number does nothing, and any client loaded earlier
        ' stays loaded.
        If Not Trim(MobileTextBox.Text) = "" Then

            cnte.Open()
            Dim sql As String = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim cmd As New SqlCeCommand(sql, cnte)
            ' The trimmed text must equal MobileNo exactly; no partial match is made. Only
            ' undeleted clients qualify.
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            ' With no matching row nothing changes. clientid, the customer box and the label keep
            ' whatever they held before.
            If reader.Read Then
                If Not reader("ClientId") Is DBNull.Value Then
                    ' If ClientId is null, clientid keeps its previous value, and the balance
                    ' below is then shown for that earlier Id.
                    clientid = reader("ClientId").ToString
                End If
                If Not reader("FullName") Is DBNull.Value Then
                    ' Setting the name from code must not trigger cmbclient_SelectedIndexChanged,
                    ' which would run the name lookup again.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf cmbclient_SelectedIndexChanged
                    ClientComboBox.Text = reader("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf cmbclient_SelectedIndexChanged
                End If

                ' Runs while this reader and cnte are still open. Because cnte is already open,
                ' the DataAdapter Fill in the list loaders leaves it open, and it is closed below.
                loadclientbusinessbalance(clientid)

            End If
            ' The reader is closed first and then the connection, which the list loaders may have
            ' used in between.
            reader.Close()
            cnte.Close()

        End If

    End Sub

    Private Sub loadclientbusinessbalance(passid As String)
        ' Showing this label fires lblclientinfo_VisibleChanged, which loads the client's invoices
        ' or loans. That happens only if the label was hidden before.
        ClientInfoLabel.Text = "A/c Bal. : " & Defaults.CurrencySymbol & " " & Format(BillingData.GetAccountBalance(passid, "CLIENT"), "0.00")
        ClientInfoLabel.Visible = True
        ' Set after the label is shown. From here on, edits to the mobile or customer box hide the
        ' label again.
        flagchangeinvno = True
    End Sub

    ''' <summary>
    ''' After any balance has been shown, editing the mobile number hides the balance label. That
    ''' fires lblclientinfo_VisibleChanged, which empties the invoice/loan list.
    ''' </summary>
    Private Sub txtmobile_TextChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        ' Before any balance has been shown the flag is False, so typing a mobile number does
        ' nothing until a lookup succeeds.
        If flagchangeinvno = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub cmbclient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        ' An empty text is ignored. clearfields and loadclient empty the box while this handler is
        ' attached.
        If ClientComboBox.Text = "" Then
            Exit Sub
        End If

        ' Only an actual list entry triggers the lookup. Typed text that matches no entry leaves
        ' SelectedIndex at -1.
        If ClientComboBox.SelectedIndex >= 0 Then
            loadclientdetailsfromcmbclient()
        End If

    End Sub

    ''' <summary>
    ''' Decides from a prefix count whether to load the client directly or to let the user choose
    ''' among several. An empty or whitespace-only name does nothing.
    ''' </summary>
    Private Sub loadclientdetailsfromcmbclient()
        If Not Trim(ClientComboBox.Text) = "" Then

            cnte.Open()
            ' Counts names that start with the typed text. Example: "Ram" matches both "Ram Kumar"
            ' and "Ramesh" and opens ClientSearchForm, which reads _clientSearchText and
            ' _multipleClientsFound.
            Dim sql As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim cmd As New SqlCeCommand(sql, cnte)
            ' The trailing % makes the LIKE match any name that starts with the trimmed text.
            cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) + "%")
            Dim dr As SqlCeDataReader = cmd.ExecuteReader

            If dr.Read Then
                If Not dr("Expr1") Is DBNull.Value Then
                    ' Expr1 is converted from its string form. Zero matches falls through to the
                    ' closing lines, and no client is loaded.
                    If CInt(dr("Expr1").ToString) > 1 Then

                        _clientSearchText = Trim(ClientComboBox.Text)
                        _multipleClientsFound = True
                        ' Show with Me as owner is modeless. This method returns at once with no
                        ' client loaded, after closing its reader and connection.
                        SelectCustomerForm.Show(Me)
                        dr.Close()
                        cnte.Close()
                        Exit Sub
                    ElseIf CInt(dr("Expr1").ToString) = 1 Then
                        ' Exactly one prefix match looks the client up by the exact typed name.
                        SelectClientByName(Trim(ClientComboBox.Text))
                    End If
                End If
            Else
                ' If the count query returns no row at all, the reader and connection are closed
                ' and nothing else happens.
                dr.Close()
                cnte.Close()
                Exit Sub
            End If

            ' Normal exit: closes the count reader and cnte, which SelectClientByName also used.
            dr.Close()
            cnte.Close()

        End If
    End Sub

    ''' <summary>
    ''' Expects cnte to be open already; it neither opens nor closes the connection.
    ''' loadclientdetailsfromcmbclient calls it while the count reader is still open.
    ''' </summary>
    Friend Sub SelectClientByName(ByVal parclientname As String)
        ' An empty name does nothing. The lookup needs an exact FullName match on an undeleted
        ' client.
        If parclientname <> "" Then
            ' Where several undeleted clients share the exact name, only the first row returned is
            ' used.
            Dim sql As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim cmd As New SqlCeCommand(sql, cnte)
            cmd.Parameters.AddWithValue("Name", parclientname)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then

                If Not reader("ClientId") Is DBNull.Value Then
                    clientid = reader("ClientId").ToString
                End If
                If Not reader("FullName") Is DBNull.Value Then
                    ' If a balance was shown before, assigning this text and the mobile text fires
                    ' the TextChanged handlers, which hide ClientInfoLabel.
                    ' loadclientbusinessbalance then shows it again, so the invoice/loan list is
                    ' rebuilt for this client.
                    ClientComboBox.Text = reader("FullName").ToString
                End If

                If Not reader("MobileNo") Is DBNull.Value Then
                    ' The mobile box is filled from the record, because save looks the customer up
                    ' again by this number.
                    MobileTextBox.Text = reader("MobileNo").ToString
                End If
                loadclientbusinessbalance(clientid)
            End If
            reader.Close()

        End If

    End Sub

    Friend Sub SelectClientById(ByVal parclientid As String)
        ' An empty Id does nothing. Unlike SelectClientByName, this method opens and closes cnte
        ' itself, so cnte must be closed when it is called.
        If parclientid <> "" Then
            cnte.Open()
            ' Unlike the mobile and name lookups, this query does not filter on Deleted, so any
            ' ClientRegister row with this Id is loaded.
            Dim sql As String = "select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim cmd As New SqlCeCommand(sql, cnte)
            cmd.Parameters.AddWithValue("Id", parclientid)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then

                If Not reader("ClientId") Is DBNull.Value Then
                    clientid = reader("ClientId").ToString
                End If
                If Not reader("FullName") Is DBNull.Value Then
                    ClientComboBox.Text = reader("FullName").ToString
                End If

                If Not reader("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = reader("MobileNo").ToString
                End If
                ' Shows the balance and, through ClientInfoLabel's VisibleChanged handler, fills
                ' the invoice or loan list for the loaded client.
                loadclientbusinessbalance(clientid)
            End If
            reader.Close()
            cnte.Close()
        End If

    End Sub

    ''' <summary>
    ''' Handles the mobile box despite its name. Only digits and control keys are allowed.
    ''' </summary>
    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MobileTextBox.KeyPress

        ' Control characters such as Backspace pass, so the user can still delete digits. Any
        ' other non-digit key is swallowed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same chain as the mobile box: hiding ClientInfoLabel clears the invoice/loan list through
    ''' its VisibleChanged handler.
    ''' </summary>
    Private Sub cmbclient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientComboBox.TextChanged
        If flagchangeinvno = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub cmbpaymode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged

        ' Every branch clears TransactionIdTextBox, so switching mode always drops a typed
        ' reference. Bank names reach Case Else, which enables the box with the "Txn. ID" caption.
        ' Only Cash disables it.
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                Me.TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = False
                TransactionIdTextBox.Text = ""
            Case "Cheque"
                Me.TransactionIdLabel.Text = "Cheque No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Card Payment"
                ' For cards the box asks for trailing digits. save then describes the payment as
                ' "Card Payment (Ending with ...)".
                Me.TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                Me.TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                Me.TransactionIdLabel.Text = "D.D. No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                Me.TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case Else
                Me.TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
        End Select

    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        ' Print needs the same "customer_payment" Add right as Save, because it saves first and
        ' prints only after a successful commit.
        If Not UserRights.IsAllowed("customer_payment", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' transactiontype selects the save path. "Print" makes that path call PrintPayment after
        ' the commit, before the form is cleared.
        Select Case transactiontype
            Case "General"
                save("Print")
            Case "EMI"
                saveemi("Print")
        End Select
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' Checked before any validation, so a user without the right sees only the access message.
        If Not UserRights.IsAllowed("customer_payment", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' "Save" skips printing. Apart from that, the Save and Print buttons run the same steps.
        Select Case transactiontype
            Case "General"
                save("Save")
            Case "EMI"
                saveemi("Save")
        End Select
    End Sub

    ''' <summary>
    ''' General payment: validates the inputs, then in one transaction advances the receipt counter,
    ''' inserts the payment, credits the customer ledger and, when the chosen invoice is fully
    ''' covered, marks it PAID.
    ''' </summary>
    Private Sub save(ByVal passaction As String)

        ' Mobile, customer and amount are required. The warning box appears only when
        ' DashboardForm.ConfirmActions is True; otherwise only the error icons are shown.
        If Trim(MobileTextBox.Text) = "" OrElse Trim(ClientComboBox.Text) = "" OrElse Trim(AmountTextBox.Text) = "" Then
            ' Each error icon reflects only its own field, so the user sees exactly which of the
            ' three inputs is empty.
            If Trim(MobileTextBox.Text) = "" Then MobileErrorPicture.Visible = True Else MobileErrorPicture.Visible = False
            If Trim(ClientComboBox.Text) = "" Then ClientErrorPicture.Visible = True Else ClientErrorPicture.Visible = False
            If Trim(AmountTextBox.Text) = "" Then AmountErrorPicture.Visible = True Else AmountErrorPicture.Visible = False
            If DashboardForm.ConfirmActions Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' All three icons are cleared once the inputs pass, before any database work starts.
            MobileErrorPicture.Visible = False
            ClientErrorPicture.Visible = False
            AmountErrorPicture.Visible = False

            ' cnte is opened only for this lookup and closed again before the confirmation dialog,
            ' so it is not held open while the user decides.
            cnte.Open()
            ' The customer is reloaded by mobile number at save time, so the stored name and Id
            ' come from this lookup, not from the customer box text.
            Dim sqlc As String = "Select ClientId, FullName, State, City, Address, MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim commandc As New SqlCeCommand(sqlc, cnte)
            commandc.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim readerc As SqlCeDataReader = commandc.ExecuteReader()
            ' When several undeleted clients share the mobile number, the first row returned is
            ' the one paid into.
            If readerc.Read Then

                If Not readerc("ClientId") Is DBNull.Value Then
                    clientid = readerc("ClientId").ToString
                End If
                If Not readerc("FullName") Is DBNull.Value Then
                    clientname = readerc("FullName")
                End If
                If Not readerc("State") Is DBNull.Value Then
                    clientstate = readerc("State").ToString
                End If
                If Not readerc("City") Is DBNull.Value Then
                    clientcity = readerc("City").ToString
                End If
                If Not readerc("Address") Is DBNull.Value Then
                    clientaddress = readerc("Address").ToString
                End If
                If Not readerc("MobileNo") Is DBNull.Value Then
                    clientmobileno = readerc("MobileNo").ToString
                End If

            Else
                ' No undeleted client with this mobile number means nothing is written and the
                ' user is asked to pick the customer again.
                readerc.Close()
                cnte.Close()
                MessageBox.Show("Invalid Customer Details!! Please Select Customer Again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            readerc.Close()
            cnte.Close()

            Dim confirmationtext As String = String.Empty

            ' Cash and Mobile Wallet read "received in"; every other mode, including bank names,
            ' reads "received through an".
            Select Case PaymentModeComboBox.SelectedItem
                Case "Cash"
                    confirmationtext = confirmationtext & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received in '" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

                Case "Mobile Wallet"
                    confirmationtext = confirmationtext & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received in '" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

                Case Else
                    confirmationtext = confirmationtext & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received through an'" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

            End Select

            confirmationtext = confirmationtext & clientname & " (Customer Id : " & clientid & ")" & Environment.NewLine
            confirmationtext = confirmationtext & clientaddress & Environment.NewLine
            ' With no city only the state is shown. Example: city "Pune" and state "MH" give the
            ' line "Pune (MH)".
            If clientcity = String.Empty Then
                confirmationtext = confirmationtext & clientstate & Environment.NewLine
            Else
                confirmationtext = confirmationtext & clientcity & " (" & clientstate & ")" & Environment.NewLine
            End If

            ' When DashboardForm.ConfirmActions is False, no confirmation is asked and the save
            ' goes straight ahead.
            If DashboardForm.ConfirmActions Then
                Dim dialogresult As Windows.Forms.DialogResult = MessageBox.Show(confirmationtext, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dialogresult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' tablename is the account type and tableId the customer Id. Both inserts below use
            ' them as AccountType and AccountId.
            Dim tablename As String = "CLIENT"
            Dim tableId As String = clientid
            Dim forDB As String
            forDB = String.Empty
            ' The trimmed reference is stored as PaymentRef even when empty, and it is added to
            ' the description only when non-empty.
            Dim refNo As String = Trim(TransactionIdTextBox.Text)
            Dim description As String = String.Empty
            Dim remarks As String = Trim(RemarksTextBox.Text)
            ' The amount stays as trimmed text. It is passed unchanged to @Amount and @CrAmt, read
            ' with Val for the PAID check, and converted with CDec for the SMS.
            Dim amt As String = Trim(AmountTextBox.Text)
            Dim paymentMode As String = String.Empty

            ' clientid can be empty only if the lookup row had a null ClientId. This check runs
            ' after the confirmation dialog.
            If clientid = "" Then
                MessageBox.Show("Invalid Customer Id!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The save stops whenever DatabaseChecks.IsPartyAvailable returns True for this
            ' customer.
            If DatabaseChecks.IsPartyAvailable(clientid, "CLIENT") Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' An empty remark is stored as "Customer Dues".
            If remarks.Length < 1 Then
                remarks = "Customer Dues"
            End If

            ' Bank names loaded by loadbank fall into Case Else. They are stored as the payment
            ' mode and described as "Bank Payment".
            Select Case PaymentModeComboBox.SelectedItem
                Case "Cash"
                    description = "Cash Payment"
                    paymentMode = "Cash"
                Case "Cheque"
                    paymentMode = "Cheque"
                    description = "Cheque Payment"
                    ' Example: a cheque with reference 123456 is described as "Cheque Payment
                    ' (Cheque No. : 123456)". Without a reference it is just "Cheque Payment".
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Cheque No. : " & refNo & ")"
                Case "Card Payment"
                    ' The stored payment mode for cards is "Card", not the list text "Card
                    ' Payment".
                    paymentMode = "Card"
                    description = "Card Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Ending with " & refNo & ")"
                Case "Mobile Wallet"
                    paymentMode = "Mobile Wallet"
                    description = "Mobile Wallet Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
                Case "Demand Draft"
                    paymentMode = "Demand Draft"
                    description = "Demand Draft Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (DD No. : " & refNo & ")"
                Case "Bank Transfer"
                    paymentMode = "Bank Transfer"
                    description = "Bank Transfer Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
                Case Else
                    ' A bank name is stored as the payment mode exactly as it appears in the list.
                    paymentMode = PaymentModeComboBox.SelectedItem.ToString
                    description = "Bank Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
            End Select

            ' From here until the commit, every write runs on cnte under this single transaction,
            ' so the receipt counter, payment, ledger row and invoice status are kept or dropped
            ' together.
            cnte.Open()
            Dim transaction As SqlCeTransaction = cnte.BeginTransaction

            '*******************************************BLOCK RECEIPT NO*******************************************
            Dim textBillNo As Integer
            ' Defaults used when the settings columns are null: monthly reset off and the current
            ' time as the last reset date.
            Dim blnResetBillNumberMonthly As Boolean = False
            Dim datLastResetDate As Date = Now

            ' The settings row is read and updated inside the same transaction as the payment. If
            ' a later step rolls back, the receipt counter is not advanced.
            Using cmdmasterb As New SqlCeCommand()
                With cmdmasterb
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
                    Using readerinvoiceno As SqlCeDataReader = cmdmasterb.ExecuteReader()
                        If readerinvoiceno.Read Then

                            If Not readerinvoiceno("ResetReceiptSeqMonthly") Is DBNull.Value Then
                                If CBool(readerinvoiceno("ResetReceiptSeqMonthly")) Then
                                    blnResetBillNumberMonthly = True
                                Else
                                    blnResetBillNumberMonthly = False
                                End If
                            End If
                            If Not readerinvoiceno("ReceiptIDResetDate") Is DBNull.Value Then
                                datLastResetDate = readerinvoiceno("ReceiptIDResetDate")
                            End If

                            If Not (readerinvoiceno("ReceiptNoSeq") Is DBNull.Value) Or Not (readerinvoiceno("ReceiptNoFormat") Is DBNull.Value) Then

                                ' forDB is the receipt number stored on this payment, built from
                                ' the current sequence. textBillNo is the sequence value written
                                ' back for the next receipt.
                                forDB = TemplateFormatter.ExpandTemplate(readerinvoiceno("ReceiptNoSeq").ToString, readerinvoiceno("ReceiptNoFormat").ToString, blnResetBillNumberMonthly, datLastResetDate)
                                textBillNo = TemplateFormatter.IncrementCounter(readerinvoiceno("ReceiptNoSeq"), blnResetBillNumberMonthly, datLastResetDate)

                            Else
                                ' Any failure to read the settings rolls back the still-empty
                                ' transaction and closes cnte before warning, so no counter change
                                ' is left pending.
                                readerinvoiceno.Close()
                                transaction.Rollback()
                                cnte.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            readerinvoiceno.Close()
                            transaction.Rollback()
                            cnte.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End With
            End Using

            ' The statement text is chosen below, before the command is built.
            Dim sqlrb As String = String.Empty

            ' When monthly reset is on and the counter has come back to 1, the reset date is moved
            ' to the day after GetLastDayOfMonth of today. Otherwise only the
            ' counter is written.
            If blnResetBillNumberMonthly And textBillNo = "1" Then
                sqlrb = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
            Else
                sqlrb = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
            End If

            Using cmdbillregf As New SqlCeCommand()
                With cmdbillregf
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    ' The reset-date parameter is always added, even when the SQL text does not
                    ' refer to it.
                    .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    ' textBillNo is the counter returned by IncrementCounter. It becomes the
                    ' ReceiptNoSeq that the next save reads.
                    .Parameters.AddWithValue("@ReceiptNoSeq", textBillNo)
                    ' Every write below follows the same recovery: roll back, close cnte if it is
                    ' open, show an error and log the first 250 characters of the exception. If
                    ' the rollback itself throws, only that error is logged and the method
                    ' returns.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment 1")
                        Exit Sub
                    End Try
                End With
            End Using

            '*******************************************BLOCK PAYMENT REGISTER*******************************************
            Dim pId As Integer

            sqlrb = String.Empty
            ' InvoiceTranId links the payment to a sale invoice. loadinvoiceamt and
            ' GetInvoiceBalance sum PaymentRegister amounts by this column.
            sqlrb += "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, ReceiptNo, FullName, MobileNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
            sqlrb += "VALUES (@TranDate, @AccountType, @AccountId, @ReceiptNo, @FullName, @MobileNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

            Using cmdbillregf As New SqlCeCommand()
                With cmdbillregf
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    ' Only the date part of the picker is stored as TranDate, while CreatedOn
                    ' below records the full current time.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@FullName", clientname)
                    .Parameters.AddWithValue("@Mobileno", clientmobileno)
                    .Parameters.AddWithValue("@AccountType", tablename)
                    .Parameters.AddWithValue("@AccountId", tableId)
                    ' forDB is the expanded receipt number read inside this transaction. It is
                    ' also passed to the SMS.
                    .Parameters.AddWithValue("@ReceiptNo", forDB)
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", refNo)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@Amount", amt)
                    .Parameters.AddWithValue("@Remarks", remarks)
                    ' Index 0 is the "Select" placeholder row (Id 0), so only a real invoice is
                    ' linked to the payment.
                    If InvoiceComboBox.SelectedIndex > 0 Then
                        ' SelectedValue is the invoice Id, because loadclientpurinvoice binds Id
                        ' as the ValueMember.
                        .Parameters.AddWithValue("@InvoiceTranId", InvoiceComboBox.SelectedValue)
                    Else
                        .Parameters.AddWithValue("@InvoiceTranId", DBNull.Value)
                    End If
                    ' CreatedBy holds Defaults.CompanyName on both the payment and the ledger row.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()

                        ' @@IDENTITY is read on the same connection and transaction straight after
                        ' the insert, so it returns the new PaymentRegister Id. That Id links the
                        ' ledger row below to this payment.
                        .CommandText = "Select @@IDENTITY"
                        pId = System.Convert.ToInt32(.ExecuteScalar)

                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment in RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment in Save")
                        Exit Sub
                    End Try
                End With
            End Using

            '*************************************************PAY CLIENT****************************************************
            sqlrb = String.Empty
            ' Only the credit column is filled, so the ledger row records money received from the
            ' customer's account.
            sqlrb += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            sqlrb += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

            Using comuserb As New SqlCeCommand
                With comuserb
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    .Parameters.AddWithValue("@AccountType", tablename)
                    .Parameters.AddWithValue("@AccountId", tableId)
                    ' The ledger uses the same picker date as the payment row, so both carry the
                    ' same transaction date.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@CrAmt", amt)
                    .Parameters.AddWithValue("@TranType", "Payments")
                    ' TranType "Payments" together with the payment Id ties this ledger credit
                    ' back to its PaymentRegister row.
                    .Parameters.AddWithValue("@TranId", pId.ToString)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        ' Failure here rolls back the receipt counter and the payment insert too,
                        ' because all three share the transaction.
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment in 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment in 2 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' With no invoice chosen, the payment only credits the customer ledger.
            If Not InvoiceComboBox.SelectedIndex <= 0 Then
                ' The invoice is marked PAID only when this payment covers the whole balance shown
                ' for it. Example: a balance of 1500 paid as 1500 becomes PAID, while a payment of
                ' 1000 leaves the status unchanged. balanceamt comes from the last loadinvoiceamt
                ' run.
                If balanceamt <= CDbl(Val(amt)) Then
                    sqlrb = String.Empty
                    ' Only the Status column changes. Payment totals are not stored on the
                    ' invoice; they come from PaymentRegister.
                    sqlrb += "Update SaleInvoices set Status = @Status where Id = @Id"

                    Using comuserb As New SqlCeCommand
                        With comuserb
                            .Transaction = transaction
                            .Connection = cnte
                            .CommandType = CommandType.Text
                            .CommandText = sqlrb
                            .Parameters.AddWithValue("@Status", "PAID")
                            ' The same SelectedValue that was linked to the payment above.
                            .Parameters.AddWithValue("@Id", InvoiceComboBox.SelectedValue)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Paymentin 3 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cnte.State = ConnectionState.Open Then
                                    cnte.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Paymentin 3")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            End If

            ' CommitMode.Immediate flushes the commit to the database file before returning.
            transaction.Commit(CommitMode.Immediate)

            ' The connection is closed right after the commit, so the SMS and print steps start
            ' with cnte closed.
            If cnte.State = ConnectionState.Open Then

                cnte.Close()
            End If

            ' MaxLength is 10 and only digits are accepted, so this passes only ten-digit numbers
            ' whose first digit is 6 or higher.
            If Not Trim(MobileTextBox.Text) = "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                ' For vendor code HITECH the licence flag is not checked; for everyone else both
                ' SMS and licence must be enabled.
                If Defaults.VendorCode = "HITECH" And DashboardForm.SmsEnabled Then
                    ' The SMS goes out only when the "Payment Received" event is set to send
                    ' automatically.
                    If BillingData.IsSmsAutoSend("Payment Received") Then
                        ' Name and number are copied into locals before the thread starts, because
                        ' clearfields empties the form fields as soon as the save finishes.
                        Dim smsmobileno As String = clientmobileno
                        Dim smsclientname As String = clientname
                        ' The SMS amount always uses the "Rs" prefix and "/-" suffix, whatever
                        ' Defaults.CurrencySymbol holds.
                        Dim smsamt As String = "Rs " & AppUtilities.FormatAmount(CDec(amt)) & "/-"
                        ' The balance in the message is formatted with the en-IN culture. Example:
                        ' 123456.5 becomes "1,23,456.50".
                        Dim smsThread As New System.Threading.Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Payment Received", smsmobileno, smsclientname, smsamt, "", "CLIENT", clientid, forDB, BillingData.GetAccountBalance(clientid, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                        ' The thread is started and not awaited, so the success message appears
                        ' without waiting for the SMS.
                        smsThread.Start()
                    End If
                ElseIf DashboardForm.SmsEnabled And DashboardForm.IsLicensed Then
                    If BillingData.IsSmsAutoSend("Payment Received") Then
                        Dim smsmobileno As String = clientmobileno
                        Dim smsclientname As String = clientname
                        Dim smsamt As String = "Rs " & AppUtilities.FormatAmount(CDec(amt)) & "/-"
                        Dim smsThread As New System.Threading.Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Payment Received", smsmobileno, smsclientname, smsamt, "", "CLIENT", clientid, forDB, BillingData.GetAccountBalance(clientid, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                        smsThread.Start()
                    End If
                End If
            End If

            ' The description, e.g. "Cash Payment", appears in both the success message and the
            ' log entry.
            MessageBox.Show(String.Format("'{0}' Payment Added Successfully", description),
                            "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully in '{1}' account", description, clientname), "User", "Client Payment in Save")

            ' Refreshes the dashboard summary after a successful commit.
            DashboardForm.RefreshInvoiceSummary()

            ' pId is the new PaymentRegister Id and tableId is the customer Id. Printing runs
            ' before clearfields, because PrintPreviewForm reads clientid.
            If passaction = "Print" Then
                Me.Cursor = Cursors.WaitCursor
                PrintPayment(pId, tableId)
                Me.Cursor = Cursors.Default
            End If

            ' Reached only after a successful commit. All error paths exit earlier and leave the
            ' form filled in.
            clearfields()

        End If

    End Sub

    ''' <summary>
    ''' Loan payment: same steps as save, and additionally spreads the amount over the loan schedule
    ''' and may close the loan and the linked invoice.
    ''' </summary>
    Private Sub saveemi(ByVal passaction As String)

        ' Same required-field check as save. The error icons are set independently and the message
        ' depends on DashboardForm.ConfirmActions.
        If Trim(MobileTextBox.Text) = "" OrElse Trim(ClientComboBox.Text) = "" OrElse Trim(AmountTextBox.Text) = "" Then
            If Trim(MobileTextBox.Text) = "" Then MobileErrorPicture.Visible = True Else MobileErrorPicture.Visible = False
            If Trim(ClientComboBox.Text) = "" Then ClientErrorPicture.Visible = True Else ClientErrorPicture.Visible = False
            If Trim(AmountTextBox.Text) = "" Then AmountErrorPicture.Visible = True Else AmountErrorPicture.Visible = False
            If DashboardForm.ConfirmActions Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            MobileErrorPicture.Visible = False
            ClientErrorPicture.Visible = False
            AmountErrorPicture.Visible = False

            ' loanamt is whatever loadloanbalamt last computed for the chosen loan. A payment
            ' above that outstanding amount is refused before anything is written.
            If Val(AmountTextBox.Text) > loanamt Then
                MessageBox.Show("Please enter amount lesser than or equal to outstanding loan amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            cnte.Open()
            ' The customer is reloaded by mobile number, as in save, and the first matching
            ' undeleted client is used.
            Dim sqlc As String = "Select ClientId, FullName, State, City, Address, MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim commandc As New SqlCeCommand(sqlc, cnte)
            commandc.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim readerc As SqlCeDataReader = commandc.ExecuteReader()
            If readerc.Read Then

                If Not readerc("ClientId") Is DBNull.Value Then
                    clientid = readerc("ClientId").ToString
                End If
                If Not readerc("FullName") Is DBNull.Value Then
                    clientname = readerc("FullName")
                End If
                If Not readerc("State") Is DBNull.Value Then
                    clientstate = readerc("State").ToString
                End If
                If Not readerc("City") Is DBNull.Value Then
                    clientcity = readerc("City").ToString
                End If
                If Not readerc("Address") Is DBNull.Value Then
                    clientaddress = readerc("Address").ToString
                End If
                If Not readerc("MobileNo") Is DBNull.Value Then
                    clientmobileno = readerc("MobileNo").ToString
                End If

            Else
                readerc.Close()
                cnte.Close()
                MessageBox.Show("Invalid Customer Details!! Please Select Customer Again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            readerc.Close()
            cnte.Close()

            ' Same confirmation layout as save, but the text says "loan payment".
            Dim confirmationtext As String = String.Empty

            Select Case PaymentModeComboBox.SelectedItem
                Case "Cash"
                    confirmationtext = confirmationtext & "Are you sure to save loan payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received in '" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

                Case "Mobile Wallet"
                    confirmationtext = confirmationtext & "Are you sure to save loan payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received in '" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

                Case Else
                    confirmationtext = confirmationtext & "Are you sure to save loan payment of '" & Defaults.CurrencySymbol & " " & Trim(AmountTextBox.Text) & "' received through an'" & PaymentModeComboBox.SelectedItem & "' from customer mentioned below :" & Environment.NewLine & Environment.NewLine

            End Select

            confirmationtext = confirmationtext & clientname & " (Customer Id : " & clientid & ")" & Environment.NewLine
            confirmationtext = confirmationtext & clientaddress & Environment.NewLine
            If clientcity = String.Empty Then
                confirmationtext = confirmationtext & clientstate & Environment.NewLine
            Else
                confirmationtext = confirmationtext & clientcity & " (" & clientstate & ")" & Environment.NewLine
            End If

            If DashboardForm.ConfirmActions Then
                Dim dialogresult As Windows.Forms.DialogResult = MessageBox.Show(confirmationtext, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dialogresult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Unlike save, tablename here holds the selected loan Id and tableId holds the account
            ' type "CLIENT". The customer Id is carried in clid.
            Dim tablename As String = InvoiceComboBox.SelectedValue
            Dim tableId As String = "CLIENT"
            Dim clid As String = clientid
            Dim forDB As String
            forDB = String.Empty
            ' Reference and description handling below match save exactly.
            Dim refNo As String = Trim(TransactionIdTextBox.Text)
            Dim description As String = String.Empty
            Dim remarks As String = Trim(RemarksTextBox.Text)
            Dim amt As String = Trim(AmountTextBox.Text)
            Dim paymentMode As String = String.Empty

            If clientid = "" Then
                MessageBox.Show("Invalid Customer Id!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The same account check as in save stops the save before the transaction starts.
            If DatabaseChecks.IsPartyAvailable(clientid, "CLIENT") Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If remarks.Length < 1 Then
                remarks = "Customer Dues"
            End If

            Select Case PaymentModeComboBox.SelectedItem
                Case "Cash"
                    description = "Cash Payment"
                    paymentMode = "Cash"
                Case "Cheque"
                    paymentMode = "Cheque"
                    description = "Cheque Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Cheque No. : " & refNo & ")"
                Case "Card Payment"
                    paymentMode = "Card"
                    description = "Card Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Ending with " & refNo & ")"
                Case "Mobile Wallet"
                    paymentMode = "Mobile Wallet"
                    description = "Mobile Wallet Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
                Case "Demand Draft"
                    paymentMode = "Demand Draft"
                    description = "Demand Draft Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (DD No. : " & refNo & ")"
                Case "Bank Transfer"
                    paymentMode = "Bank Transfer"
                    description = "Bank Transfer Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
                Case Else
                    paymentMode = PaymentModeComboBox.SelectedItem.ToString
                    description = "Bank Payment"
                    If Not Trim(TransactionIdTextBox.Text) = "" Then description = description & " (Txn. ID : " & refNo & ")"
            End Select

            ' Reopened for the transaction that holds the counter, payment, ledger, schedule, loan
            ' and invoice updates.
            cnte.Open()
            Dim transaction As SqlCeTransaction = cnte.BeginTransaction

            '*******************************************BLOCK RECEIPT NO*******************************************
            Dim textBillNo As Integer
            Dim blnResetBillNumberMonthly As Boolean = False
            Dim datLastResetDate As Date = Now

            Using cmdmasterb As New SqlCeCommand()
                With cmdmasterb
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
                    Using readerinvoiceno As SqlCeDataReader = cmdmasterb.ExecuteReader()
                        If readerinvoiceno.Read Then

                            If Not readerinvoiceno("ResetReceiptSeqMonthly") Is DBNull.Value Then
                                If CBool(readerinvoiceno("ResetReceiptSeqMonthly")) Then
                                    blnResetBillNumberMonthly = True
                                Else
                                    blnResetBillNumberMonthly = False
                                End If
                            End If
                            If Not readerinvoiceno("ReceiptIDResetDate") Is DBNull.Value Then
                                datLastResetDate = readerinvoiceno("ReceiptIDResetDate")
                            End If

                            If Not (readerinvoiceno("ReceiptNoSeq") Is DBNull.Value) Or Not (readerinvoiceno("ReceiptNoFormat") Is DBNull.Value) Then

                                ' forDB is built from the current sequence and textBillNo is the
                                ' next value written back, exactly as in save.
                                forDB = TemplateFormatter.ExpandTemplate(readerinvoiceno("ReceiptNoSeq").ToString, readerinvoiceno("ReceiptNoFormat").ToString, blnResetBillNumberMonthly, datLastResetDate)
                                textBillNo = TemplateFormatter.IncrementCounter(readerinvoiceno("ReceiptNoSeq"), blnResetBillNumberMonthly, datLastResetDate)

                            Else
                                readerinvoiceno.Close()
                                transaction.Rollback()
                                cnte.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            readerinvoiceno.Close()
                            transaction.Rollback()
                            cnte.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End With
            End Using

            ' A loan may point to a sale invoice. If it does, the loan payment is also linked to
            ' that invoice, so it counts toward the invoice balance.
            Dim loaninvoiceid As String = String.Empty

            Using cmdloan As New SqlCeCommand()
                With cmdloan
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    ' Read inside the transaction on cnte. A loan with no row or a null InvoiceId
                    ' leaves loaninvoiceid empty.
                    .CommandText = "Select InvoiceId from LoanRegister where Id = @LoanId"
                    .Parameters.AddWithValue("LoanId", tablename)
                    Using readerloan As SqlCeDataReader = cmdloan.ExecuteReader()
                        If readerloan.Read AndAlso Not readerloan("InvoiceId") Is DBNull.Value Then
                            loaninvoiceid = readerloan("InvoiceId").ToString
                        End If
                    End Using
                End With
            End Using

            Dim sqlrb As String = String.Empty

            ' Same rule as save: a counter back at 1 with monthly reset on also moves
            ' ReceiptIDResetDate forward.
            If blnResetBillNumberMonthly And textBillNo = "1" Then
                sqlrb = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
            Else
                sqlrb = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
            End If

            Using cmdbillregf As New SqlCeCommand()
                With cmdbillregf
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    .Parameters.AddWithValue("@ReceiptNoSeq", textBillNo)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment 1")
                        Exit Sub
                    End Try
                End With
            End Using

            '*******************************************BLOCK PAYMENT REGISTER*******************************************
            Dim pId As Integer

            sqlrb = String.Empty
            ' Unlike save, this insert also fills LoanTranId. InvoiceTranId comes from the loan's
            ' linked invoice, not from the list.
            sqlrb += "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, ReceiptNo, FullName, MobileNo, PaymentMode, PaymentRef, Description, Amount, Remarks, CreatedBy, CreatedOn, LoanTranId, InvoiceTranId) "
            sqlrb += "VALUES (@TranDate, @AccountType, @AccountId, @ReceiptNo, @FullName, @MobileNo, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @CreatedBy, @CreatedOn, @LoanTranId, @InvoiceTranId)"

            Using cmdbillregf As New SqlCeCommand()
                With cmdbillregf
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@FullName", clientname)
                    .Parameters.AddWithValue("@Mobileno", clientmobileno)
                    ' AccountType is "CLIENT" and AccountId is the customer Id, the same values
                    ' save writes, only held in differently named locals.
                    .Parameters.AddWithValue("@AccountType", tableId)
                    .Parameters.AddWithValue("@AccountId", clid)
                    .Parameters.AddWithValue("@ReceiptNo", forDB)
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", refNo)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@Amount", amt)
                    .Parameters.AddWithValue("@Remarks", remarks)
                    If Not loaninvoiceid = String.Empty Then
                        .Parameters.AddWithValue("@InvoiceTranId", loaninvoiceid)
                    Else
                        .Parameters.AddWithValue("@InvoiceTranId", DBNull.Value)
                    End If
                    ' tablename is the loan Id taken from InvoiceComboBox.SelectedValue.
                    .Parameters.AddWithValue("@LoanTranId", tablename)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()

                        .CommandText = "Select @@IDENTITY"
                        pId = System.Convert.ToInt32(.ExecuteScalar)

                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment in RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment in Save")
                        Exit Sub
                    End Try
                End With
            End Using

            '*************************************************PAY CLIENT****************************************************
            sqlrb = String.Empty
            ' The ledger credit for a loan payment goes to the customer account, the same as a
            ' general payment.
            sqlrb += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            sqlrb += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

            Using comuserb As New SqlCeCommand
                With comuserb
                    .Transaction = transaction
                    .Connection = cnte
                    .CommandType = CommandType.Text
                    .CommandText = sqlrb
                    .Parameters.AddWithValue("@AccountType", tableId)
                    .Parameters.AddWithValue("@AccountId", clid)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@CrAmt", amt)
                    .Parameters.AddWithValue("@TranType", "Payments")
                    .Parameters.AddWithValue("@TranId", pId.ToString)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Payment in 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cnte.State = ConnectionState.Open Then
                            cnte.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment in 2 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            '***********************************************Update LOAN SCHEDULE**********************************************
            sqlrb = String.Empty

            Dim dt As New DataTable
            ' Only instalments not yet PAID for this loan are read, in ascending Id order, which
            ' is the order the payment fills them.
            sqlrb = "Select Id, EMIAmt, PaidAmt from LoanSchedule WHERE Not Status = 'PAID' and LoanTranId = @LoanTranId Order By ID ASC"

            ' The schedule is read on a separate connection that is not part of the transaction,
            ' so it sees only committed rows. The updates below run on cnte inside the
            ' transaction.
            Using cn As New SqlCeConnection(conntstr)
                ' The @LoanTranId parameter carries the same loan Id used throughout this
                ' transaction.
                Using cmder As New SqlCeCommand(sqlrb, cn)
                    cmder.Parameters.AddWithValue("LoanTranId", tablename)
                    Using da As New SqlCeDataAdapter(cmder)
                        da.Fill(dt)
                    End Using
                End Using
            End Using

            sqlrb = String.Empty
            sqlrb = "UPDATE LoanSchedule SET PaidAmt = @PaidAmt, Status = @Status where LoanTranId = @LoanTranId and Id = @Id"

            ' The amount is parsed again from the text box with Val; amt is kept as the trimmed
            ' text.
            Dim paid As Decimal = Val(AmountTextBox.Text)
            Dim EMIAmt As Decimal = 0, oldpaid As Decimal = 0

            ' Spreads the payment over the unpaid instalments in Id order. Each instalment is
            ' filled completely before the next one is touched. Example: paying 2500 against
            ' instalments of 1000 (400 already paid), 1000 and 1000 closes the first with 600,
            ' closes the second with 1000, and leaves the third PARTIAL at 900, after which paid
            ' is -100 and the loop stops.
            For Each row As DataRow In dt.Rows

                ' oldpaid is what the row already held. It is added back so that PaidAmt always
                ' stores the running total for the instalment.
                oldpaid = Val(row("PaidAmt"))
                ' EMIAmt is reused here as the amount still owed on this row, not the full
                ' instalment.
                EMIAmt = Val(row("EMIAmt")) - Val(row("PaidAmt"))

                ' A payment that covers the row's remainder closes it. Its PaidAmt becomes
                ' remainder plus oldpaid, i.e. the full EMIAmt.
                If paid >= EMIAmt Then

                    Using cmdD As New SqlCeCommand()
                        With cmdD
                            .Transaction = transaction
                            .Connection = Me.cnte
                            .CommandType = CommandType.Text
                            .CommandText = sqlrb
                            .Parameters.AddWithValue("@Id", row("Id").ToString)
                            .Parameters.AddWithValue("@LoanTranId", tablename)
                            .Parameters.AddWithValue("@PaidAmt", EMIAmt + oldpaid)
                            .Parameters.AddWithValue("@Status", "PAID")
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Loan Save 2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cnte.State = ConnectionState.Open Then
                                    cnte.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Save 2")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    paid = paid - EMIAmt

                    ' An exact fit leaves paid at 0 and stops here, so the next instalment is left
                    ' untouched.
                    If paid <= 0 Then
                        Exit For
                    End If

                Else

                    Using cmdD As New SqlCeCommand()
                        With cmdD
                            .Transaction = transaction
                            .Connection = Me.cnte
                            .CommandType = CommandType.Text
                            .CommandText = sqlrb
                            .Parameters.AddWithValue("@Id", row("Id").ToString)
                            .Parameters.AddWithValue("@LoanTranId", tablename)
                            ' A partial write adds whatever is left of the payment to this row's
                            ' existing PaidAmt and keeps the row open.
                            .Parameters.AddWithValue("@PaidAmt", paid + oldpaid)
                            .Parameters.AddWithValue("@Status", "PARTIAL")
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Loan Save 2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cnte.State = ConnectionState.Open Then
                                    cnte.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Save 2")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    ' In this branch paid was smaller than the remainder, so the subtraction is
                    ' negative and the loop always ends after one partial row.
                    paid = paid - EMIAmt
                    If paid <= 0 Then
                        Exit For
                    End If

                End If

            Next

            ' Only a payment that exactly equals the outstanding loan amount closes the loan.
            ' Example: an outstanding 3000 paid as 3000 sets the loan to CLOSED, while 2999.99
            ' leaves it open.
            If loanamt = Val(AmountTextBox.Text) Then
                sqlrb = String.Empty
                sqlrb = "UPDATE LoanRegister SET Status = @Status where Id = @Id"

                Using cmdD As New SqlCeCommand()
                    With cmdD
                        .Transaction = transaction
                        .Connection = Me.cnte
                        .CommandType = CommandType.Text
                        .CommandText = sqlrb
                        ' Only the loan status changes. Schedule rows already record each payment.
                        .Parameters.AddWithValue("@Id", tablename)
                        .Parameters.AddWithValue("@Status", "CLOSED")
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Loan Save 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If cnte.State = ConnectionState.Open Then
                                cnte.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Save 3")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            ' The linked invoice is marked PAID once this payment is at least its remaining
            ' balance.
            If Not loaninvoiceid = String.Empty Then
                ' cnte is already open here, as GetInvoiceBalance requires. That call also
                ' overwrites balanceamt. Example: an invoice balance of 5000 and a loan payment of
                ' 5000 marks the invoice PAID.
                If GetInvoiceBalance(loaninvoiceid) <= CDbl(Val(amt)) Then
                    sqlrb = String.Empty
                    sqlrb += "Update SaleInvoices set Status = @Status where Id = @Id"

                    Using comuserb As New SqlCeCommand
                        With comuserb
                            .Transaction = transaction
                            .Connection = cnte
                            .CommandType = CommandType.Text
                            .CommandText = sqlrb
                            .Parameters.AddWithValue("@Status", "PAID")
                            .Parameters.AddWithValue("@Id", loaninvoiceid)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Paymentin 3 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cnte.State = ConnectionState.Open Then
                                    cnte.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Paymentin 3")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            End If

            ' The commit keeps or drops the counter, payment, ledger, schedule, loan and invoice
            ' changes together.
            transaction.Commit(CommitMode.Immediate)

            If cnte.State = ConnectionState.Open Then

                cnte.Close()
            End If

            ' Same ten-digit, first-digit-6-or-higher check as in save.
            If Not Trim(MobileTextBox.Text) = "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                ' The SMS conditions and message are the same as in save.
                If Defaults.VendorCode = "HITECH" And DashboardForm.SmsEnabled Then
                    If BillingData.IsSmsAutoSend("Payment Received") Then
                        Dim smsmobileno As String = clientmobileno
                        Dim smsclientname As String = clientname
                        Dim smsamt As String = "Rs " & AppUtilities.FormatAmount(CDec(amt)) & "/-"
                        Dim smsThread As New System.Threading.Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Payment Received", smsmobileno, smsclientname, smsamt, "", "CLIENT", clientid, forDB, BillingData.GetAccountBalance(clientid, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                        smsThread.Start()
                    End If
                ElseIf DashboardForm.SmsEnabled And DashboardForm.IsLicensed Then
                    If BillingData.IsSmsAutoSend("Payment Received") Then
                        Dim smsmobileno As String = clientmobileno
                        Dim smsclientname As String = clientname
                        Dim smsamt As String = "Rs " & AppUtilities.FormatAmount(CDec(amt)) & "/-"
                        Dim smsThread As New System.Threading.Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Payment Received", smsmobileno, smsclientname, smsamt, "", "CLIENT", clientid, forDB, BillingData.GetAccountBalance(clientid, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                        smsThread.Start()
                    End If
                End If
            End If

            MessageBox.Show(String.Format("'{0}' Loan Payment Added Successfully", description),
                            "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(String.Format("'{0}' loan payment added successfully in '{1}' account", description, clientname), "User", "Client Payment in Save")

            DashboardForm.RefreshInvoiceSummary()

            If passaction = "Print" Then
                Me.Cursor = Cursors.WaitCursor
                ' clid holds the customer Id. As in save, printing runs before clearfields.
                PrintPayment(pId, clid)
                Me.Cursor = Cursors.Default
            End If

            ' Resets the form, which also switches it back to general mode for the next payment.
            clearfields()

        End If
    End Sub

    ''' <summary>
    ''' Resets every input and client field after a successful save, reloads the receipt counter for
    ''' the title, and returns the form to general mode.
    ''' </summary>
    Private Sub clearfields()

        ' Clearing the mobile box hides ClientInfoLabel once a balance has been shown, which also
        ' resets the invoice list.
        MobileTextBox.Text = ""
        ' Hides the invoice balance. The loan panel is hidden further down.
        BalanceLabel.Visible = False

        ' With no client entry chosen, cmbclient_SelectedIndexChanged exits without a lookup, and
        ' the empty text below keeps it that way.
        ClientComboBox.SelectedIndex = -1
        ClientComboBox.Text = ""
        ' The payment date goes back to today for the next entry.
        DatePicker.Value = Now
        ' Index 0 is "Cash", so the mode handler disables and clears the transaction Id box.
        PaymentModeComboBox.SelectedIndex = 0
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""

        ' The cached client details are emptied, so the next save has to find the customer again.
        clientid = String.Empty
        clientname = String.Empty
        clientaddress = String.Empty
        clientcity = String.Empty
        clientstate = String.Empty
        clientmobileno = String.Empty

        ' Set explicitly because before any balance was shown flagchangeinvno is False and
        ' clearing the boxes does not hide it. If it is already hidden, no VisibleChanged event is
        ' raised.
        ClientInfoLabel.Visible = False
        MobileTextBox.Focus()

        ' Re-reads AppSettings so the title shows the counter after this save.
        loadinvoicenobyselecatedinvoice()

        LoanBalancePanel.Visible = False
        ' New bold and regular fonts are built from the general link's current font, as in the
        ' link click handlers, so the general link looks selected.
        Dim fnt As Font = GeneralPaymentLink.Font
        Dim boldfnt As New Font(fnt, FontStyle.Bold)
        Dim regularfnt As New Font(fnt, FontStyle.Regular)
        GeneralPaymentLink.ForeColor = Color.Teal
        GeneralPaymentLink.Font = boldfnt
        LoanPaymentLink.ForeColor = Color.Gray
        LoanPaymentLink.Font = regularfnt
        ' After every save the form returns to general payment mode.
        transactiontype = "General"
        ' Restores the caption used for invoice selection, matching transactiontype "General".
        InvoiceLabel.Text = "Invoice No."

    End Sub

#Region "Print"

    ''' <summary>
    ''' Builds the single TmpPaymentReceipt row from the saved payment, then prints it directly for
    ''' Point of Sale or opens VoucherForm otherwise.
    ''' </summary>
    Private Sub PrintPayment(ByVal transactionId As String, ByVal custId As String)

        ' tranDate keeps the default DateTime value if the payment row or its TranDate is missing.
        Dim tranDate As DateTime
        Dim CrAmt As Decimal
        Dim printcompanyname As String = String.Empty
        Dim printaddress As String = String.Empty
        Dim receiptNo As String = String.Empty
        Dim amtInWords As String = String.Empty
        Dim desc As String = String.Empty
        Dim fullname As String = String.Empty
        Dim pdetails As String = String.Empty

        ' cnte is opened once for the header queries, the payment read and the temp-table
        ' transaction, and closed after the commit.
        cnte.Open()

        Dim sqlR As String
        ' The company name and address printed on the receipt come from PoS settings for a Point
        ' of Sale business and from the header print setup for any other business type.
        If DashboardForm.BusinessType = "Point of Sale" Then
            sqlR = "Select CompanyName as CompanyName, CompanyAddress as Address from PoSSettings"
            Dim commandR As SqlCeCommand = New SqlCeCommand(sqlR, cnte)
            Dim readerR As SqlCeDataReader = commandR.ExecuteReader()

            If readerR.Read Then
                If Not readerR("CompanyName") Is DBNull.Value Then
                    printcompanyname = readerR("CompanyName").ToString
                End If
                If Not readerR("Address") Is DBNull.Value Then
                    printaddress = readerR("Address").ToString
                End If

            End If

            readerR.Close()
        Else

            sqlR = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
            Dim commandR As SqlCeCommand = New SqlCeCommand(sqlR, cnte)
            Dim readerR As SqlCeDataReader = commandR.ExecuteReader()

            If readerR.Read Then
                If Not readerR("CompanyName") Is DBNull.Value Then
                    printcompanyname = readerR("CompanyName").ToString
                End If
                If Not readerR("Address") Is DBNull.Value Then
                    printaddress = readerR("Address").ToString
                End If

            End If

            readerR.Close()

            ' If the header setup has no company name, or still holds the placeholder text, the
            ' name and address come from CompanySetup instead.
            If printcompanyname = "" OrElse printcompanyname = "company name here ..." Then
                sqlR = "Select CompanyName, Address from CompanySetup"
                Dim commandcR As SqlCeCommand = New SqlCeCommand(sqlR, cnte)
                Dim readercR As SqlCeDataReader = commandcR.ExecuteReader()

                If readercR.Read Then
                    If Not readercR("CompanyName") Is DBNull.Value Then
                        printcompanyname = readercR("CompanyName").ToString
                    End If
                    If Not readercR("Address") Is DBNull.Value Then
                        printaddress = readercR("Address").ToString
                    End If
                End If

                readercR.Close()
            End If
        End If

        Dim sql As String
        ' The payment is read back by its new Id, so the receipt shows the committed values.
        sql = "Select FullName, TranDate, ReceiptNo, Description, Amount, Remarks from PaymentRegister where Id = @Id"
        Dim cmdprint As New SqlCeCommand(sql, cnte)
        cmdprint.Parameters.AddWithValue("Id", transactionId)
        Dim readerprint As SqlCeDataReader = cmdprint.ExecuteReader()
        If readerprint.Read Then
            If Not readerprint("TranDate") Is DBNull.Value Then
                tranDate = readerprint("TranDate")
            End If
            If Not readerprint("FullName") Is DBNull.Value Then
                fullname = readerprint("FullName").ToString
            End If
            If Not readerprint("ReceiptNo") Is DBNull.Value Then
                receiptNo = readerprint("ReceiptNo").ToString
            End If
            If Not readerprint("Description") Is DBNull.Value Then
                ' The payment's Description goes to the PaymentDetails column and its Remarks to
                ' the Description column of the temp table.
                pdetails = readerprint("Description").ToString
            End If
            If Not readerprint("Amount") Is DBNull.Value Then
                ' A null Amount prints as zero, and zero is converted to words with the Integer
                ' overload.
                CrAmt = readerprint("Amount")
            Else
                CrAmt = 0.0
            End If
            If Not readerprint("Remarks") Is DBNull.Value Then
                desc = readerprint("Remarks").ToString
            End If

        End If

        readerprint.Close()

        ' A whole amount goes to the Integer overload, a fractional amount to the Decimal one.
        ' Example: 1500.00 uses the Integer overload, while 1500.50 uses the Decimal overload.
        If CrAmt = Convert.ToInt32(CrAmt) Then
            amtInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(CrAmt))
        Else
            amtInWords = AppUtilities.ConvertAmountToWords(CrAmt)
        End If

        ' Clearing and refilling the temp table share one transaction, so a failed insert also
        ' restores the old row.
        Dim transaction As SqlCeTransaction = cnte.BeginTransaction

        sql = String.Empty
        ' The temp table is emptied and refilled with one row inside the same transaction. The
        ' report reads the whole table, so it must hold only this receipt.
        sql += "Delete from TmpPaymentReceipt"

        Using comuserb As New SqlCeCommand
            With comuserb
                .Transaction = transaction
                .Connection = cnte
                .CommandType = CommandType.Text
                .CommandText = sql
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Payment Save Print 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cnte.State = ConnectionState.Open Then
                        cnte.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Payment Save Print 1 RB")
                    Exit Sub
                End Try
            End With
        End Using

        sql = String.Empty
        ' All nine columns the receipt reports read are filled from the values gathered above.
        sql += "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        sql += "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"

        Using comuserb As New SqlCeCommand
            With comuserb
                .Transaction = transaction
                .Connection = cnte
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@CompanyName", printcompanyname)
                ' A typed DateTime parameter stores the payment date without conversion from text.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = tranDate
                .Parameters.AddWithValue("@Address", printaddress)
                .Parameters.AddWithValue("@ReceiptNo", receiptNo)
                .Parameters.AddWithValue("@AmtWords", amtInWords)
                .Parameters.AddWithValue("@Amount", CrAmt)
                .Parameters.AddWithValue("@Description", desc)
                .Parameters.AddWithValue("@PaymentDetails", pdetails)
                .Parameters.AddWithValue("@FullName", fullname)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Payment Save Print 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cnte.State = ConnectionState.Open Then
                        cnte.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Payment Save Print 2")
                    Exit Sub
                End Try
            End With
        End Using

        ' Committed before printing, because printPoSPaymentReceipt reads the table on a separate
        ' connection.
        transaction.Commit(CommitMode.Immediate)

        If cnte.State = ConnectionState.Open Then
            cnte.Close()
        End If

        ' A PoS business prints straight to the receipt printer with no preview. Any other
        ' business type opens PrintPreviewForm.
        If DashboardForm.BusinessType = "Point of Sale" Then
            Me.Cursor = Cursors.WaitCursor
            printPoSPaymentReceipt()
            Me.Cursor = Cursors.Default
        Else
            ' When VoucherForm is already open it is left as it is and not given this receipt.
            If Not PrintPreviewForm.Visible Then
                ' The form is given the customer Id from clientid and the document type "Payment
                ' Receipt", not the payment Id.
                PrintPreviewForm._recordId = clientid
                PrintPreviewForm._documentType = "Payment Receipt"
                PrintPreviewForm.Show(Me)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints the TmpPaymentReceipt row as a PoS receipt, using the ledger balance at print time.
    ''' </summary>
    Private Sub printPoSPaymentReceipt()
        Dim dtr As New DataTable
        Dim report As New LocalReport
        Dim printtype As String = String.Empty

        ' Reads the preferred print layout from AppSettings. cnte is closed again before the
        ' report work.
        cnte.Open()

        Dim sqlcd As String
        sqlcd = "Select PrintInvType from AppSettings"
        Dim commandcd As SqlCeCommand = New SqlCeCommand(sqlcd, cnte)
        Dim readercd As SqlCeDataReader = commandcd.ExecuteReader()

        If readercd.Read Then
            If Not readercd("PrintInvType") Is DBNull.Value Then
                printtype = readercd("PrintInvType").ToString
            Else
                ' A null PrintInvType and a missing settings row both fall back to the 72 mm
                ' layout name.
                printtype = "PoS Receipt (72 mm)"
            End If

        Else
            printtype = "PoS Receipt (72 mm)"
        End If

        readercd.Close()
        cnte.Close()

        Dim sqldg As String
        sqldg = "Select * from TmpPaymentReceipt"

        ' The temp table is read on its own connection after the commit in PrintPayment, so it
        ' holds exactly the one receipt row written there.
        Using cn As New SqlCeConnection(conntstr)
            Using cmd As New SqlCeCommand(sqldg, cn)
                Using da As New SqlCeDataAdapter(cmd)
                    dtr = New DataTable
                    da.Fill(dtr)
                End Using
            End Using
        End Using

        Try
            ' The data source name "Receipt" must match the dataset name in both embedded report
            ' layouts.
            report.DataSources.Add(New ReportDataSource("Receipt", dtr))
            ' Any PrintInvType containing "58" selects the 58 mm layout; everything else,
            ' including a missing value, gets 72 mm.
            If printtype.Contains("58") Then
                ' Both layouts are embedded RDLC resources in the application assembly and are
                ' chosen only by the "58" test.
                report.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceiptpos58mm.rdlc"
            Else
                report.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceiptpos72mm.rdlc"
            End If

            ' These three parameter names must exist in both layouts, because the same set is
            ' passed whichever one is loaded.
            Dim param4 As New ReportParameter("ItemFontName", Defaults.FontFamily)
            ' The ledger balance is fetched at print time for clientid and formatted with en-IN
            ' grouping, e.g. 123456.5 as "1,23,456.50".
            Dim param3 As New ReportParameter("LedgerAc", Defaults.CurrencySymbol & " " & BillingData.GetAccountBalance(clientid, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            ' CStr turns the Boolean into "True" or "False" for the report parameter.
            Dim param2 As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim param1() As ReportParameter = {param2, param3, param4}

            report.SetParameters(param1)

            ' The report is rendered to PDF and printed through a PdfViewer that is never shown,
            ' so no preview appears.
            Dim bytes As Byte() = report.Render("PDF")

            ' The PDF bytes are wrapped in a stream that the viewer loads, and the stream is
            ' disposed after printing.
            Dim ms As New MemoryStream(bytes)

            bytes = Nothing

            ' The viewer is created in code and never added to a form. It exists only to send the
            ' PDF to the printer.
            Dim pdfViewer1 As New PdfViewer()

            pdfViewer1.LoadDocument(ms)

            Dim Printset As New PrinterSettings()

            ' A non-empty DashboardForm.PosPrinterName is used as the printer name. A new
            ' PrinterSettings otherwise targets the default printer.
            If Not DashboardForm.PosPrinterName = String.Empty Then
                Printset.PrinterName = DashboardForm.PosPrinterName
            End If

            Dim ppS As New PdfPrinterSettings(Printset)
            ' Receipts always print in portrait orientation.
            ppS.PageOrientation = PdfPrintPageOrientation.Portrait

            ' A non-empty DashboardForm.PrintScale is read with Val as a custom print scale;
            ' empty prints at actual size.
            If DashboardForm.PrintScale = String.Empty Then
                ppS.ScaleMode = PdfPrintScaleMode.ActualSize
            Else
                ppS.ScaleMode = PdfPrintScaleMode.CustomScale
                ' Val reads the leading number of the setting. Example: "90" gives a scale of 90,
                ' and text with no leading number gives 0.
                ppS.Scale = Val(DashboardForm.PrintScale)
            End If

            ' The print status dialog is turned off, so printing runs without extra windows.
            pdfViewer1.ShowPrintStatusDialog = False
            pdfViewer1.Print(ppS)

            report.Dispose()
            pdfViewer1.Dispose()
            ms.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened While Printing PoS Payment Receipt!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Accepts digits, control keys and a single dot, and allows at most two digits after the dot
    ''' when typing to its right. Example: in "12.34" another digit at the end is refused, while
    ''' "12.3" still takes one.
    ''' </summary>
    Private Sub txtamt_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Digits, control keys such as Backspace, and the dot pass the first test.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        ElseIf AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' This check applies only to digits typed while a dot exists. Digits typed to the left of
        ' the dot are still accepted.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Length - IndexOf(".") = 3 means two digits already follow the dot.
            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub ClientPaymentForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form's KeyDown receives Escape while a child control has focus only if KeyPreview is
        ' enabled on the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lists the client's sale invoices not marked PAID, newest first, behind a "Select" row.
    ''' </summary>
    Private Sub loadclientpurinvoice(ByVal AccountId As String)

        ' Detached first so clearing and rebinding the list cannot run loadinvoiceamt.
        RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

        InvoiceComboBox.DataSource = Nothing
        ' DataSource is cleared before Items.Clear, because the item list of a bound combo box
        ' cannot be changed.
        InvoiceComboBox.Items.Clear()

        Dim cla As New SqlCeDataAdapter
        Dim dts As New DataSet
        Dim sqls As String = Nothing
        ' Only undeleted client invoices for this account that are not marked PAID are listed,
        ' highest Id first.
        sqls = "SELECT Id, InvoiceNo FROM SaleInvoices WHERE NOT Status = 'PAID' and Deleted = 0 and AccountType = 'CLIENT' and AccountId = @AccountId order by Id desc"
        Dim cmds As New SqlCeCommand(sqls, cnte)
        cmds.Parameters.AddWithValue("AccountId", AccountId)
        cla.SelectCommand = cmds
        ' Fill opens cnte if it is closed and closes it again afterwards.
        cla.Fill(dts)
        cla.Dispose()
        cmds.Dispose()

        ' A placeholder row with Id 0 is put at index 0. Code elsewhere treats index 0 as "nothing
        ' chosen".
        Dim dr As DataRow = dts.Tables(0).NewRow()
        ' The string "0" is stored in the Id column as 0, so the placeholder's value is 0.
        dr("Id") = "0"
        dr("InvoiceNo") = "Select"
        dts.Tables(0).Rows.InsertAt(dr, 0)

        InvoiceComboBox.DataSource = dts.Tables(0)
        InvoiceComboBox.ValueMember = "Id"
        InvoiceComboBox.DisplayMember = "InvoiceNo"

        ' Removing a handler that is not attached does nothing, so after the AddHandler below the
        ' handler is attached exactly once.
        RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged
        ' Selecting the placeholder with the handler detached leaves balanceamt and the balance
        ' label untouched.
        InvoiceComboBox.SelectedIndex = 0
        AddHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists the client's loans not marked CLOSED, newest first, behind a "Select" row.
    ''' </summary>
    Private Sub loadclientloan(ByVal AccountId As String)

        ' The handler is detached while the list is rebound and set to index 0, so no balance
        ' lookup runs during loading.
        RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

        InvoiceComboBox.DataSource = Nothing
        InvoiceComboBox.Items.Clear()

        Dim cla As New SqlCeDataAdapter
        Dim dts As New DataSet
        Dim sqls As String = Nothing
        ' Loans are matched on ClientId, and only undeleted loans not marked CLOSED are listed,
        ' highest Id first.
        sqls = "SELECT Id, LoanAcName FROM LoanRegister WHERE NOT Status = 'CLOSED' and Deleted = 0 and ClientId = @AccountId order by Id desc"
        Dim cmds As New SqlCeCommand(sqls, cnte)
        cmds.Parameters.AddWithValue("AccountId", AccountId)
        cla.SelectCommand = cmds
        cla.Fill(dts)
        cla.Dispose()
        cmds.Dispose()

        ' Same "Select" placeholder at index 0 as in the invoice list. Its Id is 0.
        Dim dr As DataRow = dts.Tables(0).NewRow()
        dr("Id") = "0"
        dr("LoanAcName") = "Select"
        dts.Tables(0).Rows.InsertAt(dr, 0)

        InvoiceComboBox.DataSource = dts.Tables(0)
        InvoiceComboBox.ValueMember = "Id"
        InvoiceComboBox.DisplayMember = "LoanAcName"
        ' Set while the handler is detached, so loadloanbalamt does not run for the placeholder.
        InvoiceComboBox.SelectedIndex = 0

        AddHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The label's visibility drives the invoice/loan list. Visible means a client is loaded and
    ''' the list is filled; hidden means the list is reset to "Select".
    ''' </summary>
    Private Sub lblclientinfo_VisibleChanged(sender As Object, e As EventArgs) Handles ClientInfoLabel.VisibleChanged
        loadinvoicenoifnotselectedclient()
    End Sub

    Private Sub loadinvoicenoifnotselectedclient()

        ' The visible branch loads the list that matches the current mode for clientid. Every
        ' caller sets clientid before showing the label.
        If ClientInfoLabel.Visible Then
            Select Case transactiontype
                Case "General"
                    loadclientpurinvoice(clientid)
                Case "EMI"
                    loadclientloan(clientid)
            End Select
        Else
            ' A hidden label means no client: the remarks and balanceamt are cleared, while
            ' loanamt keeps its last value.
            RemarksTextBox.Text = ""
            balanceamt = 0.0

            RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

            InvoiceComboBox.DataSource = Nothing
            InvoiceComboBox.Items.Clear()
            ' A plain "Select" item replaces the bound table, so no Id value remains selected.
            InvoiceComboBox.Items.Add("Select")
            InvoiceComboBox.SelectedIndex = 0

            AddHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged

        End If
    End Sub

    Private Sub cmbinvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InvoiceComboBox.SelectedIndexChanged
        ' Index 0 is the "Select" placeholder, so no balance is loaded for it.
        If InvoiceComboBox.SelectedIndex = 0 Then
            Exit Sub
        Else
            ' A real entry loads the invoice balance in general mode or the loan balance in loan
            ' mode.
            Select Case transactiontype
                Case "General"
                    loadinvoiceamt()
                Case "EMI"
                    loadloanbalamt()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills loanamt and the loan balance panel for the loan chosen in InvoiceComboBox.
    ''' </summary>
    Private Sub loadloanbalamt()

        RemarksTextBox.Text = ""
        ' The placeholder hides the loan panel and leaves loanamt unchanged.
        If InvoiceComboBox.SelectedIndex = 0 Then
            LoanBalancePanel.Visible = False
            Exit Sub
        End If

        ' All three sums start at zero, so a loan with no schedule rows shows zero outstanding.
        Dim guestpurchaseamt, oldbalamt, guestoldbalamt As Decimal
        guestpurchaseamt = 0.0 : oldbalamt = 0.0 : guestoldbalamt = 0.0

        cnte.Open()
        ' The total of every instalment for the loan, whatever its status.
        Dim sql As String = "Select Sum(EMIAmt) as Expr1 from LoanSchedule where LoanTranId = @Id"
        Dim cmd As New SqlCeCommand(sql, cnte)
        cmd.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                guestpurchaseamt = reader("Expr1")
            End If
        End If
        reader.Close()

        ' Everything paid so far across all instalments, including partial payments.
        sql = "Select Sum(PaidAmt) as Expr1 from LoanSchedule where LoanTranId = @Id"
        Dim cmd1 As New SqlCeCommand(sql, cnte)
        cmd1.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd1.ExecuteReader()

        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                oldbalamt = reader("Expr1")
            End If
        End If
        reader.Close()

        sql = "Select Sum(EMIAmt) as Expr1 from LoanSchedule where LoanTranId = @Id and EMIDate < @DueDate"
        Dim cmd2 As New SqlCeCommand(sql, cnte)
        cmd2.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        ' EMIDate < tomorrow's date includes instalments falling due today.
        cmd2.Parameters.AddWithValue("DueDate", Now.Date.AddDays(1))
        reader = cmd2.ExecuteReader()

        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                guestoldbalamt = reader("Expr1")
            End If
        End If
        reader.Close()
        cnte.Close()

        ' Loan outstanding is all instalments less everything paid, and EMI outstanding is the
        ' instalments due up to today less everything paid. Example: instalments 12000, due so far
        ' 6000, paid 4000 gives a loan outstanding of 8000 and an EMI outstanding of 2000.
        guestoldbalamt = guestoldbalamt - oldbalamt
        guestpurchaseamt = guestpurchaseamt - oldbalamt

        ' This value is the cap that saveemi checks, and it also decides when saveemi closes the
        ' loan.
        loanamt = guestpurchaseamt

        ' Example: loan "L1" for customer "ABC" gives the remark "Payment for loan account 'L1' of
        ' 'ABC'".
        RemarksTextBox.Text = "Payment for loan account '" & InvoiceComboBox.GetItemText(InvoiceComboBox.SelectedItem) & "' of '" & ClientComboBox.Text & "'"
        ' Both amounts use en-IN grouping. The EMI figure can be negative when payments run ahead
        ' of the due instalments.
        LoanBalanceLabel.Text = "Loan Outstanding: " & Defaults.CurrencySymbol & " " & guestpurchaseamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & "       EMI Outstanding: " & Defaults.CurrencySymbol & " " & guestoldbalamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        LoanBalancePanel.Visible = True

    End Sub

    ''' <summary>
    ''' Fills balanceamt for the chosen invoice. An invoice with nothing left to pay is rejected and
    ''' the selection goes back to "Select".
    ''' </summary>
    Private Sub loadinvoiceamt()

        RemarksTextBox.Text = ""
        ' The placeholder hides the balance label and leaves balanceamt as it was.
        If InvoiceComboBox.SelectedIndex = 0 Then
            BalanceLabel.Visible = False
            Exit Sub
        End If

        Dim guestpurchaseamt, guestcreditnoteamt, oldbalamt, visiblePointsvalue, returnamtval, debitnoteamtval As Decimal
        guestpurchaseamt = 0.0 : guestcreditnoteamt = 0.0 : oldbalamt = 0.0 : visiblePointsvalue = 0.0 : returnamtval = 0.0 : debitnoteamtval = 0.0

        cnte.Open()
        ' Sums the undeleted payments already linked to this invoice. Expr2, the count, is not
        ' read.
        Dim sql As String = "Select Sum(Amount) as Expr1, Count(Id) as Expr2 from PaymentRegister where InvoiceTranId = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(sql, cnte)
        cmd.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                oldbalamt = reader("Expr1")
            End If
        End If
        reader.Close()

        ' The invoice total. A deleted or missing invoice leaves it at zero.
        sql = "Select TotalAmount from SaleInvoices where Id = @Id and Deleted = 0"
        Dim cmd1 As New SqlCeCommand(sql, cnte)
        cmd1.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd1.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                guestpurchaseamt = reader("TotalAmount")
            End If
        End If
        reader.Close()

        ' Read calls only the first returned row, so at most one sale return, one credit note, one
        ' debit note and one points row count toward the balance.
        sql = "Select TotalAmount from SaleReturns where InvoiceId = @Id and Deleted = 0"
        Dim cmd2 As New SqlCeCommand(sql, cnte)
        cmd2.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd2.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                returnamtval = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from CreditNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd3 As New SqlCeCommand(sql, cnte)
        cmd3.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd3.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                guestcreditnoteamt = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from DebitNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd4 As New SqlCeCommand(sql, cnte)
        cmd4.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd4.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                debitnoteamtval = reader("TotalAmount")
            End If
        End If
        reader.Close()

        ' Loyalty points redeemed on the invoice reduce what is still owed.
        sql = "Select PointsValue from SpentPoints where InvTranId = @Id"
        Dim cmd5 As New SqlCeCommand(sql, cnte)
        cmd5.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        reader = cmd5.ExecuteReader()

        If reader.Read Then
            If Not reader("PointsValue") Is DBNull.Value Then
                visiblePointsvalue = reader("PointsValue")
            End If
        End If
        reader.Close()

        ' All six queries share one open period of cnte, which is closed before the balance is
        ' worked out.
        cnte.Close()

        ' Balance = invoice total - payments already linked - points spent - sale return + debit
        ' note - credit note. Example: 10000 - 3000 - 200 - 500 + 100 - 400 = 6000.
        balanceamt = guestpurchaseamt - oldbalamt - visiblePointsvalue - returnamtval
        balanceamt += debitnoteamtval
        balanceamt -= guestcreditnoteamt

        If balanceamt <= 0 Then
            BalanceLabel.Visible = False
            ' The warning shows, and the selection is reset just below so that nothing counts as
            ' chosen.
            MessageBox.Show("Selected invoice is already paid!! Please select another invoice number.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The handler is still attached here. Setting index 0 re-enters
            ' cmbinvoice_SelectedIndexChanged, which exits straight away at index 0.
            InvoiceComboBox.SelectedIndex = 0
            Exit Sub
        End If

        ' The remaining balance is shown with en-IN grouping, e.g. 6000 as "6,000.00".
        BalanceLabel.Text = "Balance : " & Defaults.CurrencySymbol & " " & balanceamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        BalanceLabel.Visible = True
        ' Example: invoice "INV-12" gives the remark "Sale Invoice (Invoice No. INV-12)". The user
        ' may still edit it before saving.
        RemarksTextBox.Text = "Sale Invoice (Invoice No. " & InvoiceComboBox.GetItemText(InvoiceComboBox.SelectedItem) & ")"

        ' Focus moves to the payment mode once a valid invoice is chosen.
        PaymentModeComboBox.Focus()

    End Sub

    Private Sub txttranid_Leave(sender As Object, e As EventArgs) Handles TransactionIdTextBox.Leave
        ' Example: " ab12 " becomes "AB12", which is the text save reads into PaymentRef.
        TransactionIdTextBox.Text = Trim(TransactionIdTextBox.Text).ToUpper
    End Sub

    ''' <summary>
    ''' When the form is shown again with a customer name still in the box, the client list is
    ''' reloaded and the mobile number and client Id are cleared.
    ''' </summary>
    Private Sub ClientPaymentForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Also runs when the form is first shown, but the customer box is empty then, so nothing
        ' happens. loadclient opens cnte itself, so cnte must be closed here.
        If Not Trim(ClientComboBox.Text) = "" Then
            loadclient()
            ' Clearing the mobile box hides ClientInfoLabel if a balance was shown before, which
            ' resets the invoice list.
            MobileTextBox.Text = ""
            clientid = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are swallowed so these keys cannot change the date.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' The picker swallows these keys even when date editing is enabled.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches to general mode. The amount, remarks and balance displays are cleared, and the list
    ''' is rebuilt with invoices if a client is loaded.
    ''' </summary>
    Private Sub LinkGeneral_Click(sender As Object, e As EventArgs) Handles GeneralPaymentLink.Click
        Dim fnt As Font = GeneralPaymentLink.Font
        Dim boldfnt As New Font(fnt, FontStyle.Bold)
        Dim regularfnt As New Font(fnt, FontStyle.Regular)
        GeneralPaymentLink.ForeColor = Color.Teal
        GeneralPaymentLink.Font = boldfnt
        LoanPaymentLink.ForeColor = Color.Gray
        LoanPaymentLink.Font = regularfnt
        transactiontype = "General"
        InvoiceLabel.Text = "Invoice No."
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        ' The placeholder is selected while the handler is detached, so no loan or invoice lookup
        ' runs for the old list.
        RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged
        InvoiceComboBox.SelectedIndex = 0
        AddHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged
        BalanceLabel.Visible = False
        LoanBalancePanel.Visible = False
        ' With ClientInfoLabel visible this loads the client's open invoices; otherwise it resets
        ' the list to "Select".
        loadinvoicenoifnotselectedclient()
    End Sub

    ''' <summary>
    ''' Switches to loan mode with the same steps as the general link. The list is rebuilt with the
    ''' client's open loans.
    ''' </summary>
    Private Sub LinkEMI_Click(sender As Object, e As EventArgs) Handles LoanPaymentLink.Click
        Dim fnt As Font = GeneralPaymentLink.Font
        Dim boldfnt As New Font(fnt, FontStyle.Bold)
        Dim regularfnt As New Font(fnt, FontStyle.Regular)
        LoanPaymentLink.ForeColor = Color.Teal
        LoanPaymentLink.Font = boldfnt
        GeneralPaymentLink.ForeColor = Color.Gray
        GeneralPaymentLink.Font = regularfnt
        transactiontype = "EMI"
        InvoiceLabel.Text = "Loan Account"
        RemoveHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged
        ' Selected without the handler, so no balance lookup runs for an invoice from the old
        ' list.
        InvoiceComboBox.SelectedIndex = 0
        AddHandler InvoiceComboBox.SelectedIndexChanged, AddressOf cmbinvoice_SelectedIndexChanged
        BalanceLabel.Visible = False
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        ' With a client loaded this lists their open loans; otherwise the list shows only
        ' "Select".
        loadinvoicenoifnotselectedclient()
    End Sub

    ''' <summary>
    ''' Expects cnte to be open already; it neither opens nor closes the connection. It also
    ''' overwrites the form-level balanceamt as a side effect.
    ''' </summary>
    Public Function GetInvoiceBalance(ByVal invoiceId As Object) As Decimal

        ' Cleared first, so missing rows give a balance built only from what is found.
        balanceamt = 0.0
        Dim guestpurchaseamt, guestcreditnoteamt, oldbalamt, visiblePointsvalue, returnamtval, debitnoteamtval As Decimal
        guestpurchaseamt = 0.0 : guestcreditnoteamt = 0.0 : oldbalamt = 0.0 : visiblePointsvalue = 0.0 : returnamtval = 0.0 : debitnoteamtval = 0.0

        Dim sql As String = "Select Sum(Amount) as Expr1, Count(Id) as Expr2 from PaymentRegister where InvoiceTranId = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(sql, cnte)
        ' The Id is passed as an object and bound as is to every query below.
        cmd.Parameters.AddWithValue("Id", invoiceId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                oldbalamt = reader("Expr1")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from SaleInvoices where Id = @Id and Deleted = 0"
        Dim cmd1 As New SqlCeCommand(sql, cnte)
        cmd1.Parameters.AddWithValue("Id", invoiceId)
        reader = cmd1.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                guestpurchaseamt = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from SaleReturns where InvoiceId = @Id and Deleted = 0"
        Dim cmd2 As New SqlCeCommand(sql, cnte)
        cmd2.Parameters.AddWithValue("Id", invoiceId)
        reader = cmd2.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                returnamtval = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from CreditNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd3 As New SqlCeCommand(sql, cnte)
        cmd3.Parameters.AddWithValue("Id", invoiceId)
        reader = cmd3.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                guestcreditnoteamt = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select TotalAmount from DebitNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd4 As New SqlCeCommand(sql, cnte)
        cmd4.Parameters.AddWithValue("Id", invoiceId)
        reader = cmd4.ExecuteReader()

        If reader.Read Then
            If Not reader("TotalAmount") Is DBNull.Value Then
                debitnoteamtval = reader("TotalAmount")
            End If
        End If
        reader.Close()

        sql = "Select PointsValue from SpentPoints where InvTranId = @Id"
        Dim cmd5 As New SqlCeCommand(sql, cnte)
        cmd5.Parameters.AddWithValue("Id", invoiceId)
        reader = cmd5.ExecuteReader()

        If reader.Read Then
            If Not reader("PointsValue") Is DBNull.Value Then
                visiblePointsvalue = reader("PointsValue")
            End If
        End If
        reader.Close()

        ' Same formula as loadinvoiceamt: total - linked payments - points - return + debit note -
        ' credit note.
        balanceamt = guestpurchaseamt - oldbalamt - visiblePointsvalue - returnamtval
        balanceamt += debitnoteamtval
        balanceamt -= guestcreditnoteamt

        ' The same value is also left in balanceamt, and saveemi reads only the returned value.
        Return balanceamt

    End Function

End Class
