' Deletes a customer's sale invoice with all its linked rows inside one SQL CE transaction, and
' handles the customer form's closing, date-option and GSTIN events. DeleteInvoice checks rights,
' asks the user to confirm and, when an approval code is set, asks for a passcode. It then reads
' the stock tracker Id and the payment Ids before the deletes, because the rows holding them are
' removed later in the same transaction. When a delete fails, that step rolls back, shows an error
' and returns; only a full run commits and refreshes the balance, the invoice grid and the
' dashboard. For GSTIN lookup, the Leave handler starts GstinLoadWorker, the worker fills
' _gstTypes from _gstinToLookup off the UI thread, and the completion handler applies that array
' to the form.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read in OnCustomerFormClosing together with CustomerAdded to decide whether the "updated"
    ''' message is sent to the search form.
    ''' </summary>
    Friend Edited As Boolean

    ''' <summary>
    ''' PartyId is used as the invoice's own Id (see InvoiceTransactionID); PName appears only in
    ''' prompts and the log entry.
    ''' </summary>
    Private Sub DeleteInvoice(ByVal PartyId As String, ByVal PName As String)
        ' The rights check runs before any prompt, so a denied user never sees the confirmation.
        If Not UserRights.IsAllowed("invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Button2 (No) is the default, so pressing Enter on this prompt does not delete.
        Dim UserDelChoice As DialogResult = MessageBox.Show(String.Format("Are you sure to delete invoice issued to '{0}'?" & Environment.NewLine &
                                                                          Environment.NewLine & "Warning : You won't be able to undo this change.", PName), "User Confirmation",
                                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If UserDelChoice = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A non-empty dashboard approval code makes the passcode dialog mandatory; any result
        ' other than OK aborts before the connection is opened.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim formpass As New PasscodeForm
            If formpass.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim StockTrackerId As String = String.Empty
        Dim InvoiceTransactionID As String = PartyId
        Dim PaymentTranId As String = String.Empty
        Dim PaymentTranIds As New List(Of String)

        _connection.Open()
        ' Every command below sets Transaction to DTrans, so the invoice, particulars, totals,
        ' ledgers, commissions and payments are committed together or rolled back together.
        Dim DTrans As SqlCeTransaction = _connection.BeginTransaction

        Dim sqlCommand As String = String.Empty

        'Fetch Stock Tracker ID
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text

            ' Read before step 1 deletes the SaleInvoices row; afterwards the tracker Id would no
            ' longer be available for the ItemRegister delete.
            com.CommandText = "Select StockTrackerId from SaleInvoices where ID = @Id"

            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)

            Using dr As SqlCeDataReader = com.ExecuteReader
                If dr.Read Then
                    If dr("StockTrackerId") IsNot DBNull.Value Then
                        StockTrackerId = dr.Item("StockTrackerId").ToString
                    End If
                End If
            End Using
        End Using

        'Fetch Payment Transaction ID
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text

            ' Collected before step 9 deletes these PaymentRegister rows, since the Ids are needed
            ' to find their AccountRegister entries.
            com.CommandText = "Select Id from PaymentRegister where InvoiceTranId = @Id"

            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)

            ' Every matching payment row is read, so each Id's "Payments" ledger entries are
            ' deleted later.
            Using dr As SqlCeDataReader = com.ExecuteReader
                While dr.Read
                    If dr("Id") IsNot DBNull.Value Then
                        PaymentTranIds.Add(dr.Item("Id").ToString)
                    End If
                End While
            End Using
        End Using

        '1. Remove Sale Invoice
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            com.CommandText = "Delete from SaleInvoices WHERE Id = @Id"
            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)
            ' Each delete step below uses the same failure path: roll back, close the connection,
            ' show a generic error and log the first 250 characters of the exception. If the
            ' rollback itself throws, only that error is logged before returning.
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete")
                Exit Sub
            End Try
        End Using

        '4a. Remove Sales Invoice Particulars
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' Particulars are tied to the invoice by InvTranId rather than by Id.
            com.CommandText = "Delete from SaleInvoiceParticulars WHERE InvTranId = @Id"
            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 2")
                Exit Sub
            End Try
        End Using

        '6. Remove Sale Invoice Sub Totals
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' Subtotals use the InvoiceTranId column, the same key PaymentRegister uses.
            com.CommandText = "Delete from SaleInvoiceSubTotals WHERE InvoiceTranId = @Id"
            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3")
                Exit Sub
            End Try
        End Using

        '7 Remove Item Ledger
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' Stock movements are matched by the tracker Id read earlier, not by the invoice Id.
            com.CommandText = "Delete from ItemRegister WHERE StockTrackerId = @Id"
            com.Parameters.AddWithValue("@Id", StockTrackerId)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 4")
                Exit Sub
            End Try
        End Using

        'Remove Account Ledger Sale
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' AccountRegister holds entries of several kinds; TranType limits this delete to the
            ' "Sale" entry whose TranId is the invoice Id.
            com.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            With com
                .Parameters.AddWithValue("@Id", InvoiceTransactionID)
                .Parameters.AddWithValue("@TranType", "Sale")
            End With
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 5")
                Exit Sub
            End Try
        End Using

        'Remove Account Ledger Payment
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            com.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            With com
                ' The @Id parameter is created once and its Value is overwritten for each
                ' collected payment Id, so one command serves every payment. For example, two
                ' payments P1 and P2 give two executions; with no payments, the loop runs zero
                ' times and nothing is deleted.
                .Parameters.AddWithValue("@Id", PaymentTranId)
                .Parameters.AddWithValue("@TranType", "Payments")
            End With
            Try
                For Each PaymentTranId In PaymentTranIds
                    com.Parameters("@Id").Value = PaymentTranId
                    com.ExecuteNonQuery()
                Next
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 6")
                Exit Sub
            End Try
        End Using

        '8. Remove Employee Commission
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' Staff commission rows are keyed by InvTranId, like the particulars.
            com.CommandText = "Delete from StaffCommissions WHERE InvTranId = @Id"
            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 7")
                Exit Sub
            End Try
        End Using

        '9. Remove Payment Register
        Using com As New SqlCeCommand
            com.Transaction = DTrans
            com.Connection = _connection
            com.CommandType = CommandType.Text
            ' Payment rows go last, after their "Payments" ledger entries were removed using the
            ' Ids read before any delete.
            com.CommandText = "Delete from PaymentRegister WHERE InvoiceTranId = @Id"
            com.Parameters.AddWithValue("@Id", InvoiceTransactionID)
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    DTrans.Rollback()
                Catch exc As Exception
                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Invoice Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 8")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate makes SQL CE flush the changes to the database file as part of the
        ' commit instead of deferring the write.
        DTrans.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()

        MessageBox.Show(String.Format("Invoice Issued To '{0}' Deleted Successfully!!", PName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("Invoice issued to '{0}' deleted successfully", PName), "User", "Invoice Delete")

        ' The refreshes run only after the commit, so the balance, invoice grid and dashboard
        ' summary read the post-delete data.
        RefreshBalance(_clientId2)
        LoadInvoiceGrid()
        My.Forms.DashboardForm.RefreshSummary()
    End Sub

    Private Sub OpenGstSearch(ByVal sender As Object, ByVal e As EventArgs)
        ' Hands the address to the shell, which opens the public GST taxpayer search page in the
        ' default browser.
        Process.Start("https://services.gst.gov.in/services/searchtp")
    End Sub

    Private Sub OnCustomerFormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Notifications go only to an owner named "frmsearchmembers", and only when a client Id
        ' exists.
        If _clientId2 <> String.Empty AndAlso Owner IsNot Nothing AndAlso Owner.Name = "frmsearchmembers" Then
            ' Exactly one of Edited and CustomerAdded must be true for a message: added-only gives
            ' "added", edited-only gives "updated", and both or neither send nothing.
            If Edited = False And CustomerAdded = True Then
                My.Forms.SearchCustomersForm.messageshow("Customer Id '" & _clientId2 & "' added successfully!!")
                My.Forms.SearchCustomersForm.callsearchme()
            End If

            If Edited = True And CustomerAdded = False Then
                My.Forms.SearchCustomersForm.messageshow("Customer Id '" & _clientId2 & "' updated successfully!!")
                My.Forms.SearchCustomersForm.callsearchme()
            End If
        End If

        ' Set on every close, whoever the owner is.
        _isClosed = True
    End Sub

    Private Sub OnFirstOptionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DobCheckBox.CheckedChanged
        ' Checking the box enables the date-of-birth picker so a date can be entered.
        If DobCheckBox.Checked = True Then
            DobPicker.Enabled = True
        End If
    End Sub

    Private Sub OnSecondOptionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AnniversaryCheckBox.CheckedChanged
        ' Same pattern for the anniversary picker.
        If AnniversaryCheckBox.Checked = True Then
            AnniversaryPicker.Enabled = True
        End If
    End Sub

    Private Sub OnFirstFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Marking Home, End, Up and Down as handled stops these keys from reaching the control's
        ' default key handling.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub OnSecondFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles AnniversaryPicker.KeyDown
        ' For the anniversary picker this keeps these keys from stepping the selected date part.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub OnThirdFieldKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DobPicker.KeyDown
        ' Same key filter applied to the date-of-birth picker.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub ClearGstinDetails(ByVal sender As Object, ByVal e As EventArgs) Handles GstinTextBox.TextChanged
        ' Any edit voids an earlier verification: hiding the verified image lets the next Leave
        ' run a fresh lookup, and clearing the trade name drops data from the old GSTIN.
        GstVerifiedImage.Visible = False
        TradeNameTextBox.Text = ""
    End Sub

    Private Sub StartGstinLookup(ByVal sender As Object, ByVal e As EventArgs) Handles GstinTextBox.Leave
        ' Admin mode skips lookup entirely, as does a GSTIN that is already marked verified.
        If AccessControl.IsAdminMode = True OrElse GstVerifiedImage.Visible = True Then Exit Sub

        ' The trimmed, upper-cased text is written back into the box, so validation and lookup
        ' both see the same value the user sees.
        GstinTextBox.Text = Trim(GstinTextBox.Text).ToUpper
        ' An empty box skips the validity prompt; a non-empty invalid GSTIN goes ahead only if the
        ' user answers Yes, and No returns focus to the box.
        If Trim(GstinTextBox.Text) <> "" AndAlso Not AppUtilities.IsValidGstin(Trim(GstinTextBox.Text)) Then
            If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                GstinTextBox.Focus()
                Exit Sub
            End If
        End If

        ' Reset before starting, so _gstTypes does not hold an earlier lookup's result while the
        ' new one runs.
        _gstTypes = {"INVALID"}
        If GstVerifiedImage.Visible = False Then
            ' Starting a BackgroundWorker that is already busy throws, so a second Leave during a
            ' lookup only shows a warning.
            If Not GstinLoadWorker.IsBusy Then
                ' Copied into a field because the worker thread reads _gstinToLookup rather than
                ' the text box.
                _gstinToLookup = Trim(GstinTextBox.Text)
                GstLoadingImage.Visible = True
                GstinLoadWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub FetchGstinData(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles GstinLoadWorker.DoWork
        ' Runs on a worker thread and touches no controls. ApplyGstinLookup reads the returned
        ' array as: index 0 status, 1 registration type code, 2 trade name, 3 address, 4 city, 5
        ' pincode and 6 state.
        _gstTypes = GstinLookup.LookupGstin(_gstinToLookup)
    End Sub

    Private Sub ApplyGstinLookup(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles GstinLoadWorker.RunWorkerCompleted
        ' The loading image is hidden on every completion, including failures.
        GstLoadingImage.Visible = False
        ' A lookup that could not be made leaves the GSTIN and the fields as they were.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Example: {"VALID","REG",name,addr,city,pin,state} shows the verified mark. If the user
        ' agrees, it fills the billing fields and selects GST type index 1. "COM" selects index 2,
        ' and any other code leaves the combo unchanged. A status other than "VALID" clears the
        ' trade name and resets the type to index 0.
        If _gstTypes(0) = "VALID" Then
            GstVerifiedImage.Visible = True
            ' Answering No keeps the verified mark but leaves every billing field as the user
            ' typed it.
            If MessageBox.Show("Do you want to update billing details with fetched GSTIN data?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            TradeNameTextBox.Text = _gstTypes(2)
            AddressTextBox.Text = _gstTypes(3)
            ' City and state are lowercased before AppUtilities.ToTitleCase is applied.
            CityTextBox.Text = AppUtilities.ToTitleCase(_gstTypes(4).ToLower)
            PincodeTextBox.Text = _gstTypes(5)
            StateComboBox.Text = AppUtilities.ToTitleCase(_gstTypes(6).ToLower)
            GstVerifiedImage.Visible = True
            ' The customer name is taken from the trade name only when it is blank, so a name the
            ' user already typed is kept.
            If NameTextBox.Text = "" Then NameTextBox.Text = TradeNameTextBox.Text

            If _gstTypes(1) = "REG" Then
                GstTypeComboBox.SelectedIndex = 1
            ElseIf _gstTypes(1) = "COM" Then
                GstTypeComboBox.SelectedIndex = 2
            End If
        Else
            TradeNameTextBox.Text = ""
            GstTypeComboBox.SelectedIndex = 0
        End If
    End Sub
End Class
