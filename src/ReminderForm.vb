' Collects a reminder message, date and optional repeat interval, and writes them as one
' ReminderRegister row inside a SQL Server Compact transaction. On load the form takes a document
' type and id from DashboardForm, clears them there, and looks up the party name and a display
' label for that record; these fill the window title and later the insert. The one connection
' field is opened and closed around each database step rather than held open. Save checks the
' message, the reminder add right and a confirmation before inserting, then refreshes the
' dashboard and closes. Key handlers move focus from message to date, and Enter on the date
' triggers save.
Imports System.Data.SqlServerCe

''' <summary>
''' Dialog that saves one row to ReminderRegister. It is tied to a document or party when
''' DashboardForm carries both a document type and a number, and is a standalone reminder otherwise.
''' </summary>
Public Class ReminderForm
    ''' <summary>
    ''' The connection string and connection are created with the form, and both database methods
    ''' share this one connection, each opening it and closing it again.
    ''' </summary>
    Dim _connstring As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(_connstring)
    ''' <summary>
    ''' Stays empty when no linked record was found or none was given, and SaveButton_Click uses
    ''' that emptiness to choose between the linked and standalone confirmation and success texts.
    ''' </summary>
    Dim _ClientSupplierName As String = String.Empty
    ''' <summary>
    ''' Label shown in brackets in the window title, such as "Invoice No. : 42" for an invoice whose
    ''' InvoiceNo is 42.
    ''' </summary>
    Dim _buttonname As String = String.Empty
    ''' <summary>
    ''' Reference holds the DashboardForm document type, and _referenceId its id. Both stay empty
    ''' for a standalone reminder and are written as Reference and ReferenceId in the insert.
    ''' </summary>
    Dim _reference As String = String.Empty
    Dim _referenceId As String = String.Empty
    ''' <summary>
    ''' Sets the defaults first so the repeat combo has a selection even when the early exit below
    ''' leaves the form standalone.
    ''' </summary>
    Private Sub ReminderForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Selecting index 0 here means RepeatComboBox.SelectedItem is set when save reads it,
        ' provided the combo holds at least one item.
        RepeatComboBox.SelectedIndex = 0
        ' If either value is empty the form stays standalone, and in that case DashboardForm's
        ' values are left as they are.
        If My.Forms.DashboardForm.DocumentType = String.Empty Or My.Forms.DashboardForm.DocumentNumber = String.Empty Then Exit Sub
        _reference = My.Forms.DashboardForm.DocumentType
        ' Each dashboard value is cleared right after it is copied, so the next reminder opened
        ' from the dashboard does not reuse this document.
        My.Forms.DashboardForm.DocumentType = String.Empty
        _referenceId = My.Forms.DashboardForm.DocumentNumber
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        ' Fills _ClientSupplierName and _buttonname from the database before the title is built
        ' from them.
        getNameAndReferenceId(_reference, _referenceId)
        ' For a client dashboard entry with ClientId 7 and a found name, the title reads "<name>
        ' (ID : 7) - Set Reminder". With no matching row both parts stay empty and the title is "
        ' () - Set Reminder".
        Me.Text = _ClientSupplierName & " (" & _buttonname & ") " & "- Set Reminder"
    End Sub
    ''' <summary>
    ''' Runs one parameterised lookup chosen by the reference text and reads at most one row. Only
    ''' the reference strings listed below get a command text.
    ''' </summary>
    Private Sub getNameAndReferenceId(ByVal reference As String, ByVal referenceId As String)
        con.Open()
        Using _cmd As New SqlCeCommand
            With _cmd
                .Connection = con : .CommandType = CommandType.Text
                ' Purchase and purchase-return rows hold only a SupplierId, so those two queries
                ' join SupplierRegister to get the company name. Every other document table is
                ' read on its own, and the dashboard cases read one name column only.
                Select Case reference
                    Case "QUOTATION" : .CommandText = "Select ClientName, QuotationNo from QuotationRegister where Id = @Id"
                    Case "PURCHASE" : .CommandText = "Select P.PurchaseId, S.CompanyName from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.Id = @Id"
                    Case "PURCHASE RETURN" : .CommandText = "Select P.ReturnId, S.CompanyName from ProductPurchaseReturns P, SupplierRegister S WHERE P.SupplierId = S.Id and P.Id = @Id"
                    Case "CLIENT DASHBOARD" : .CommandText = "Select FullName from ClientRegister where ClientId = @Id"
                    Case "SUPPLIER DASHBOARD" : .CommandText = "Select CompanyName from SupplierRegister where Id = @Id"
                    Case "EMPLOYEE DASHBOARD" : .CommandText = "Select EmpName from EmployeeRegister where EmpId = @Id"
                    Case "INVOICE" : .CommandText = "Select ClientName, InvoiceNo from SaleInvoices where Id = @Id"
                    Case "DELIVERY NOTE" : .CommandText = "Select ClientName, NoteNo from DeliveryNoteRegister where Id = @Id"
                    Case "PURCHASE ORDER" : .CommandText = "Select SupplierName, OrderNo from PurchaseOrders where Id = @Id"
                    Case "SALE RETURN" : .CommandText = "Select ClientName, ReturnNo from SaleReturns where Id = @Id"
                    Case "PROFORMA INVOICE" : .CommandText = "Select ClientName, PerformaInvNo from PerformaInvoiceRegister where Id = @Id"
                    Case "SALE ORDER" : .CommandText = "Select ClientName, OrderNo from SaleOrderRegister where Id = @Id"
                    Case "CREDIT NOTE" : .CommandText = "Select ClientName, NoteNo from CreditNotes where Id = @Id"
                    Case "DEBIT NOTE" : .CommandText = "Select ClientName, NoteNo from DebitNotes where Id = @Id"
                    Case "SUPP DEBIT NOTE" : .CommandText = "Select SupplierName, NoteNo from SuppCrDrNotes where Id = @Id"
                    Case "SUPP CREDIT NOTE" : .CommandText = "Select SupplierName, NoteNo from SuppCrDrNotes where Id = @Id"
                    Case "INDIRECT EXPENSE" : .CommandText = "Select SupplierName, PurchaseBillNo from IndirectExpenses where Id = @Id"
                End Select
                ' Every query filters on the same single Id parameter. It is passed as a string,
                ' whichever column it is matched against.
                .Parameters.AddWithValue("Id", referenceId)
            End With
            Using _sdr As SqlCeDataReader = _cmd.ExecuteReader
                ' Only the first row is read. If no row matches, both display fields keep their
                ' empty values.
                If _sdr.Read Then
                    Select Case reference
                        ' The second assignment after the colon is part of the single-line If, so
                        ' the "ID : " label is set only when the name column is not null.
                        Case "CLIENT DASHBOARD" : If Not _sdr("FullName") Is DBNull.Value Then _ClientSupplierName = _sdr("FullName").ToString : _buttonname = "ID : " & _referenceId
                        Case "SUPPLIER DASHBOARD" : If Not _sdr("CompanyName") Is DBNull.Value Then _ClientSupplierName = _sdr("CompanyName").ToString : _buttonname = "ID : " & _referenceId
                        Case "EMPLOYEE DASHBOARD" : If Not _sdr("EmpName") Is DBNull.Value Then _ClientSupplierName = _sdr("EmpName").ToString : _buttonname = "ID : " & _referenceId
                        ' Here the name and the number are checked on separate lines, so a null
                        ' name still leaves a label and a null number still leaves a name.
                        Case "PURCHASE" : If Not _sdr("CompanyName") Is DBNull.Value Then _ClientSupplierName = _sdr("CompanyName").ToString
                            If Not _sdr("PurchaseId") Is DBNull.Value Then _buttonname = "Purchase Id : " & _sdr("PurchaseId").ToString
                        Case "PURCHASE RETURN" : If Not _sdr("CompanyName") Is DBNull.Value Then _ClientSupplierName = _sdr("CompanyName").ToString
                            If Not _sdr("ReturnId") Is DBNull.Value Then _buttonname = "Purchase Return Id : " & _sdr("ReturnId").ToString
                        Case "QUOTATION" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("QuotationNo") Is DBNull.Value Then _buttonname = "Quotation No. : " & _sdr("QuotationNo").ToString
                        Case "INVOICE" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("InvoiceNo") Is DBNull.Value Then _buttonname = "Invoice No. : " & _sdr("InvoiceNo").ToString
                        Case "PURCHASE ORDER" : If Not _sdr("SupplierName") Is DBNull.Value Then _ClientSupplierName = _sdr("SupplierName").ToString
                            If Not _sdr("OrderNo") Is DBNull.Value Then _buttonname = "Purchase Order No. : " & _sdr("OrderNo").ToString
                        Case "DELIVERY NOTE" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("NoteNo") Is DBNull.Value Then _buttonname = "Delivery Note No. : " & _sdr("NoteNo").ToString
                        Case "SALE RETURN" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("ReturnNo") Is DBNull.Value Then _buttonname = "Sale Return No. : " & _sdr("ReturnNo").ToString
                        Case "PROFORMA INVOICE" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("PerformaInvNo") Is DBNull.Value Then _buttonname = "Proforma Invoice No. : " & _sdr("PerformaInvNo").ToString
                        Case "SALE ORDER" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("OrderNo") Is DBNull.Value Then _buttonname = "Sale Order No. : " & _sdr("OrderNo").ToString
                        Case "CREDIT NOTE" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("NoteNo") Is DBNull.Value Then _buttonname = "Credit Note No. : " & _sdr("NoteNo").ToString
                        Case "DEBIT NOTE" : If Not _sdr("ClientName") Is DBNull.Value Then _ClientSupplierName = _sdr("ClientName").ToString
                            If Not _sdr("NoteNo") Is DBNull.Value Then _buttonname = "Debit Note No. : " & _sdr("NoteNo").ToString
                        ' Supplier debit and credit notes come from the same SuppCrDrNotes table
                        ' by Id, and differ only in the label text set here.
                        Case "SUPP DEBIT NOTE" : If Not _sdr("SupplierName") Is DBNull.Value Then _ClientSupplierName = _sdr("SupplierName").ToString
                            If Not _sdr("NoteNo") Is DBNull.Value Then _buttonname = "Debit Note No. : " & _sdr("NoteNo").ToString
                        Case "SUPP CREDIT NOTE" : If Not _sdr("SupplierName") Is DBNull.Value Then _ClientSupplierName = _sdr("SupplierName").ToString
                            If Not _sdr("NoteNo") Is DBNull.Value Then _buttonname = "Credit Note No. : " & _sdr("NoteNo").ToString
                        Case "INDIRECT EXPENSE" : If Not _sdr("SupplierName") Is DBNull.Value Then _ClientSupplierName = _sdr("SupplierName").ToString
                            If Not _sdr("PurchaseBillNo") Is DBNull.Value Then _buttonname = "Purchase Bill No. : " & _sdr("PurchaseBillNo").ToString
                    End Select
                End If
            End Using
        End Using
        If con.State = ConnectionState.Open Then con.Close()
    End Sub
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' A message that is blank after trimming stops the save before any rights check or
        ' database work.
        If Trim(MessageTextBox.Text) = "" Then MessageBox.Show("Enter valid reminder message!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        ' Both branches check the same right; they differ only in whether the confirmation names
        ' the party.
        If _ClientSupplierName <> String.Empty Then
            If Not UserRights.IsAllowed("reminder_management_right", "Add") Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            If MessageBox.Show(String.Format("Are you sure to set reminder for '{0}'?", _ClientSupplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            If Not UserRights.IsAllowed("reminder_management_right", "Add") Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            If MessageBox.Show("Are you sure to set reminder?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' The Action column is always written as an empty string.
        Dim _msg As String = Trim(MessageTextBox.Text) : Dim _action As String = String.Empty : Dim _repeat As Boolean = False : Dim _repeatAfter As String = String.Empty
        ' Repeat is false and RepeatAfter empty unless the check box is ticked, and then the
        ' combo's selected text is taken as the interval.
        If RepeatCheckBox.Checked = True Then _repeat = True : _repeatAfter = RepeatComboBox.SelectedItem.ToString
        ' The insert is wrapped in a transaction on the shared connection, which is opened here
        ' and closed on both the success and the failure path.
        con.Open() : Dim tran As SqlCeTransaction = con.BeginTransaction : Dim _sql As String = String.Empty
        _sql += "INSERT INTO ReminderRegister (FullName, Message, Reference, ReferenceId, Action, ReminderDate, RepeatAfter, Repeat, CreatedBy, CreatedOn)"
        _sql += " VALUES (@FullName, @Message, @Reference, @ReferenceId, @Action, @ReminderDate, @RepeatAfter, @Repeat, @CreatedBy, @CreatedOn)"
        Using _ins As New SqlCeCommand
            With _ins
                .Transaction = tran : .Connection = con : .CommandType = CommandType.Text : .CommandText = _sql
                .Parameters.AddWithValue("@FullName", _ClientSupplierName)
                .Parameters.AddWithValue("@Message", _msg)
                .Parameters.AddWithValue("@Reference", _reference)
                .Parameters.AddWithValue("@ReferenceId", _referenceId)
                .Parameters.AddWithValue("@Action", _action)
                ' A non-repeating reminder stores NULL in RepeatAfter rather than an empty string.
                If _repeatAfter = String.Empty Then
                    .Parameters.AddWithValue("@RepeatAfter", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RepeatAfter", _repeatAfter)
                End If
                .Parameters.AddWithValue("@Repeat", _repeat)
                ' Date parameters are given an explicit DateTime type instead of letting
                ' AddWithValue infer one.
                .Parameters.Add("@ReminderDate", SqlDbType.DateTime).Value = DatePicker.Value
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            ' On failure the transaction is rolled back, the error is logged, and the sub exits
            ' before commit, so no row stays behind and the form stays open for another try.
            Try : _ins.ExecuteNonQuery()
            Catch ex As Exception
                ' If the rollback itself throws, its error is logged and the sub exits at once,
                ' without the connection close below.
                Try : tran.Rollback()
                Catch ex_rb As Exception
                    DatabaseLogging.LogEvent(ex_rb.ToString.Substring(0, 250), "Error", "Reminder Save RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then con.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reminder Save")
                Exit Sub
            End Try
        End Using
        ' Commits with CommitMode.Immediate, which flushes the change to the database file at
        ' commit time.
        tran.Commit(CommitMode.Immediate)
        If con.State = ConnectionState.Open Then con.Close()
        ' Tells the dashboard to reload its summary so the new reminder shows there.
        My.Forms.DashboardForm.RefreshInvoiceSummary()
        ' The success message and the log text follow the same linked or standalone split as the
        ' confirmation above.
        If _ClientSupplierName <> String.Empty Then MessageBox.Show(String.Format("Reminder Set Successfully For '{0}'", _ClientSupplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information) : _
            DatabaseLogging.LogEvent(String.Format("'{0}''{1}' reminder set successfully", _ClientSupplierName, My.Forms.DashboardForm.DocumentNumber), "User", "Reminder Save") _
            Else MessageBox.Show("Reminder Set Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information) : DatabaseLogging.LogEvent("Reminder set successfully", "User", "Reminder Save")
        Me.Close()
    End Sub

    Private Sub ReminderForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True
    End Sub

    Private Sub MessageTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageTextBox.KeyDown
        ' Enter in the message box moves to the date picker instead of being handled by the text
        ' box.
        If e.KeyCode = Keys.Enter Then DatePicker.Focus() : e.Handled = True
    End Sub

    Private Sub DatePicker_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are marked handled, so the date picker does not act on them.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then e.Handled = True : Exit Sub
        ' Enter on the date picker runs the same path as clicking Save, including validation and
        ' confirmation.
        If e.KeyCode = Keys.Enter Then SaveButton.PerformClick() : e.Handled = True
    End Sub
End Class
