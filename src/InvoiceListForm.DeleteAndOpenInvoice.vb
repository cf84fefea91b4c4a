' Deletes a sale invoice together with every record tied to it, and opens a selected invoice in
' the editor that matches the dashboard's business type. The delete menu handler reads the invoice
' id and customer name from the current grid row and calls DeleteInvoice with prompts on.
' DeleteInvoice first collects the stock tracker id, payment ids and account adjustment id that
' later steps need, then runs one delete per dependent table inside a single transaction on the
' form's shared connection. Any failing statement rolls the whole transaction back, logs a
' step-specific tag and leaves the method, so the commit is reached only when every step
' succeeded. The double-click handler passes the selected id to the billing or invoice form, and
' closes this list on the point of sale path.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceListForm
    Inherits Form

    ''' <summary>
    ''' invid is the invoice key used by most deletes, saleto is only shown in messages and written
    ''' to the log, and showag switches on the confirmation, passcode prompt, success message and
    ''' refresh. With showag False the delete runs without asking, but the rights check below still
    ''' applies.
    ''' </summary>
    Private Sub DeleteInvoice(invid As String, saleto As String, showag As Boolean)
        ' The rights check runs before any prompt or database work and does not depend on showag.
        If Not UserRights.IsAllowed("invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showag = True Then
            ' Button2 makes No the default, so pressing Enter on this dialog cancels rather than
            ' deletes.
            Dim rt As DialogResult = MessageBox.Show(String.Format("Are you sure to delete invoice issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", saleto), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If rt = DialogResult.No Then
                Exit Sub
            End If

            ' The passcode dialog is only required when the dashboard holds an approval code; any
            ' dialog result other than OK cancels the delete before the connection is opened.
            If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                Dim glf As New PasscodeForm
                If glf.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
            End If
        End If

        ' invprid receives the stock tracker id and acclrids the account adjustment id; both stay
        ' empty when the source column is null or no row is found.
        Dim invprid, invid1, payids, acclrids, salid As String
        invprid = String.Empty : invid1 = invid : payids = String.Empty : acclrids = String.Empty

        ' The connection is a form field shared with other members; it is opened here and closed
        ' either after a successful commit or after a successful rollback. Every command below is
        ' given ghs so all reads and deletes belong to the same unit of work.
        _connection.Open()
        Dim ghs As SqlCeTransaction = _connection.BeginTransaction()

        salid = String.Empty

        'Get Stock Tracker ID
        Using sse As SqlCeCommand = New SqlCeCommand
            ' These three reads must come before the deletes, because the keys they return live in
            ' rows removed later: StockTrackerId in SaleInvoices, payment ids in PaymentRegister
            ' and AccountAdjId in SpentPoints.
            sse.Transaction = ghs
            sse.Connection = _connection
            sse.CommandType = CommandType.Text
            sse.CommandText = "Select StockTrackerId from SaleInvoices where ID = @Id"
            sse.Parameters.AddWithValue("@Id", invid1)
            Using rd As SqlCeDataReader = sse.ExecuteReader
                If rd.Read Then
                    ' A null StockTrackerId leaves invprid empty; the ItemRegister delete further
                    ' down still runs with that value.
                    If rd("StockTrackerId") IsNot DBNull.Value Then
                        invprid = rd("StockTrackerId").ToString()
                    End If
                End If
            End Using
        End Using

        'Get Payment Ids
        Dim dets As DataTable = New DataTable()
        ' Fill copies every payment id into dets, so the account register loop later works from
        ' memory and is unaffected when PaymentRegister rows are deleted afterwards.
        Using ade As SqlCeCommand = New SqlCeCommand
            ade.Transaction = ghs
            ade.Connection = _connection
            ade.CommandType = CommandType.Text
            ade.CommandText = "Select Id from PaymentRegister where InvoiceTranId = @Id"
            ade.Parameters.AddWithValue("@Id", invid1)
            Using fdd As New SqlCeDataAdapter(ade)
                fdd.Fill(dets)
            End Using
        End Using

        'Get Account Adjustment Id
        Using cmd2 As SqlCeCommand = New SqlCeCommand
            cmd2.Transaction = ghs
            cmd2.Connection = _connection
            cmd2.CommandType = CommandType.Text
            cmd2.CommandText = "Select AccountAdjId from SpentPoints where InvTranId = @Id"
            cmd2.Parameters.AddWithValue("@Id", invid1)
            Using rdd As SqlCeDataReader = cmd2.ExecuteReader
                ' Only the first SpentPoints row is read, so if an invoice had several, only the
                ' first row's AccountAdjId drives the adjustment deletes.
                If rdd.Read = True Then
                    If rdd("AccountAdjId") IsNot DBNull.Value Then
                        acclrids = rdd("AccountAdjId").ToString()
                    End If
                End If
            End Using
        End Using

        'Delete Invoice
        Using cmd2 As SqlCeCommand = New SqlCeCommand
            cmd2.Transaction = ghs
            cmd2.Connection = _connection
            cmd2.CommandType = CommandType.Text
            cmd2.CommandText = "Delete from SaleInvoices WHERE Id = @Id"
            cmd2.Parameters.AddWithValue("@Id", invid1)
            ' Each delete step follows the same pattern: on failure the transaction is rolled
            ' back, the connection closed, a message shown and the first 250 characters of the
            ' error logged under a step tag such as "Invoice Delete 2". If the rollback itself
            ' throws, the tag gets an " RB" suffix and the method exits straight away.
            Try
                cmd2.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete")
                Exit Sub
            End Try
        End Using

        'Delete Particulars
        Using cmd2 As SqlCeCommand = New SqlCeCommand
            cmd2.Transaction = ghs
            cmd2.Connection = _connection
            cmd2.CommandType = CommandType.Text
            ' Invoice lines are keyed by InvTranId rather than by the invoice's Id column.
            cmd2.CommandText = "Delete from SaleInvoiceParticulars WHERE InvTranId = @Id"
            cmd2.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd2.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 2")
                Exit Sub
            End Try
        End Using

        'Delete Charge
        Using cmd2 As SqlCeCommand = New SqlCeCommand
            cmd2.Transaction = ghs
            cmd2.Connection = _connection
            cmd2.CommandType = CommandType.Text
            ' Subtotal and charge rows use a third key name, InvoiceTranId, for the same invoice
            ' id.
            cmd2.CommandText = "Delete from SaleInvoiceSubTotals WHERE InvoiceTranId = @Id"
            cmd2.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd2.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 3")
                Exit Sub
            End Try
        End Using

        'Delete Points
        Using cmd1 As SqlCeCommand = New SqlCeCommand
            cmd1.Transaction = ghs
            cmd1.Connection = _connection
            cmd1.CommandType = CommandType.Text
            ' Only earned points recorded for sales are removed; rows with other TranType values
            ' that share the same DocTranId stay.
            cmd1.CommandText = "Delete from PointsEarned WHERE TranType = 'SALE' and DocTranId = @Id"
            cmd1.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd1.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 3.1")
                Exit Sub
            End Try
        End Using

        'Delete Spent Points
        Using cmd2 As SqlCeCommand = New SqlCeCommand
            cmd2.Transaction = ghs
            cmd2.Connection = _connection
            cmd2.CommandType = CommandType.Text
            ' This removes the SpentPoints row that acclrids was read from, which is why that read
            ' had to happen first.
            cmd2.CommandText = "Delete from SpentPoints WHERE InvTranId = @Id"
            cmd2.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd2.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 3.2")
                Exit Sub
            End Try
        End Using

        ' Both adjustment deletes are skipped when no account adjustment id was found, so invoices
        ' without spent points touch neither AccountAdjustments nor the Adjustments ledger rows.
        If acclrids <> String.Empty Then
            'Delete from AccountAdjustment table
            Using cmd2 As SqlCeCommand = New SqlCeCommand
                cmd2.Transaction = ghs
                cmd2.Connection = _connection
                cmd2.CommandType = CommandType.Text
                cmd2.CommandText = "Delete from AccountAdjustments where Id = @Id"
                cmd2.Parameters.AddWithValue("@Id", acclrids)
                Try
                    cmd2.ExecuteNonQuery()
                Catch ex2 As Exception
                    Try
                        ghs.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 3.3")
                    Exit Sub
                End Try
            End Using

            'Delete AccountAdjustment from Account register
            Using cmd3 As SqlCeCommand = New SqlCeCommand
                cmd3.Transaction = ghs
                cmd3.Connection = _connection
                cmd3.CommandType = CommandType.Text
                ' Adjustment entries are stored in the account register with TranId set to the
                ' adjustment's Id and TranType 'Adjustments', not to the invoice id.
                cmd3.CommandText = "Delete from AccountRegister where TranId = @Id and TranType = @TranType"
                With cmd3
                    .Parameters.AddWithValue("@Id", acclrids)
                    .Parameters.AddWithValue("@TranType", "Adjustments")
                End With
                Try
                    cmd3.ExecuteNonQuery()
                Catch ex2 As Exception
                    Try
                        ghs.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 3.4")
                    Exit Sub
                End Try
            End Using
        End If

        'Delete Item Register
        Using cmd3 As SqlCeCommand = New SqlCeCommand
            cmd3.Transaction = ghs
            cmd3.Connection = _connection
            cmd3.CommandType = CommandType.Text
            ' Stock movements are keyed by the stock tracker id read at the start, not by the
            ' invoice id.
            cmd3.CommandText = "Delete from ItemRegister WHERE StockTrackerId = @Id"
            cmd3.Parameters.AddWithValue("@Id", invprid)
            Try
                cmd3.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 4")
                Exit Sub
            End Try
        End Using

        'Delete from Account Register
        Using cmd3 As SqlCeCommand = New SqlCeCommand
            cmd3.Transaction = ghs
            cmd3.Connection = _connection
            cmd3.CommandType = CommandType.Text
            ' This removes the invoice's own ledger entries, those with TranType 'Sale' and TranId
            ' equal to the invoice id; payment and adjustment entries are handled by their own
            ' steps.
            cmd3.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            With cmd3
                .Parameters.AddWithValue("@Id", invid1)
                .Parameters.AddWithValue("@TranType", "Sale")
            End With
            Try
                cmd3.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 5")
                Exit Sub
            End Try
        End Using

        'Delete Payments from Account Register
        For Each row As DataRow In dets.Rows
            Using cmd3 As SqlCeCommand = New SqlCeCommand
                cmd3.Transaction = ghs
                cmd3.Connection = _connection
                cmd3.CommandType = CommandType.Text
                cmd3.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                With cmd3
                    .Parameters.AddWithValue("@Id", row("Id").ToString)
                    .Parameters.AddWithValue("@TranType", "Payments")
                End With
                Try
                    cmd3.ExecuteNonQuery()
                Catch ex2 As Exception
                    Try
                        ghs.Rollback()
                    Catch ex As Exception
                        ' A failure on any one payment rolls back every delete done so far,
                        ' including the steps before the loop.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 6")
                    Exit Sub
                End Try
            End Using
        Next

        'Delete Staff Commissions
        Using cmd3 As SqlCeCommand = New SqlCeCommand
            cmd3.Transaction = ghs
            cmd3.Connection = _connection
            cmd3.CommandType = CommandType.Text
            cmd3.CommandText = "Delete from StaffCommissions WHERE InvTranId = @Id"
            cmd3.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd3.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 7")
                Exit Sub
            End Try
        End Using

        'Delete Payment Register
        Using cmd3 As SqlCeCommand = New SqlCeCommand
            cmd3.Transaction = ghs
            cmd3.Connection = _connection
            cmd3.CommandType = CommandType.Text
            ' The payment ids were captured in dets before this point, so removing these rows
            ' after the loop does not affect which ledger entries were deleted.
            cmd3.CommandText = "Delete from PaymentRegister WHERE InvoiceTranId = @Id"
            cmd3.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd3.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 8")
                Exit Sub
            End Try
        End Using

        'Delete from TCSRegister
        Using cmd3 As SqlCeCommand = New SqlCeCommand
            cmd3.Transaction = ghs
            cmd3.Connection = _connection
            cmd3.CommandType = CommandType.Text
            ' Only TCS rows recorded for sales are removed, matched on the invoice id as TranId.
            cmd3.CommandText = "Delete from TCSRegister WHERE TranId = @Id and TranType = 'SALE'"
            cmd3.Parameters.AddWithValue("@Id", invid1)
            Try
                cmd3.ExecuteNonQuery()
            Catch ex2 As Exception
                Try
                    ghs.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 9 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Delete 9")
                Exit Sub
            End Try
        End Using

        ' Commit is reached only when no step above exited; CommitMode.Immediate flushes the
        ' changes to the database file as part of the commit.
        ghs.Commit(CommitMode.Immediate)
        ' The flag records for other members of the form that a delete took place in this session.
        _invoiceDeleted = True
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        dets = Nothing
        ' The success log entry is written whether or not showag was set.
        DatabaseLogging.LogEvent(String.Format("Invoice issued to '{0}' deleted successfully", saleto), "User", "Invoice Delete")
        ' With showag False no message is shown and neither the grid nor the dashboard summary is
        ' reloaded.
        If showag = True Then
            MessageBox.Show(String.Format("Invoice Issued To '{0}' Deleted Successfully!!", saleto), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshInvoices()
            My.Forms.DashboardForm.RefreshSummary()
        End If
    End Sub

    ''' <summary>
    ''' Column 11 of the grid holds the invoice id; the RowIndex check keeps a header-row
    ''' double-click from reading a row.
    ''' </summary>
    Private Sub OpenSelectedInvoice(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellDoubleClick
        If ResultsGrid.CurrentCell.RowIndex >= 0 Then
            ' Point of sale businesses always open invoices in BillingForm2 and close this list
            ' afterwards.
            If My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
                _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                ' When called from the point of sale screen, an already visible billing form is
                ' reused and simply loaded with the selected invoice; otherwise it is shown owned
                ' by the dashboard before loading.
                If _callerMode = "PoS" Then
                    If My.Forms.BillingForm2.Visible Then
                        My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                        My.Forms.BillingForm2.Focus()
                        Me.Close()
                    Else
                        My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                        My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                        My.Forms.BillingForm2.Focus()
                        Me.Close()
                    End If
                Else
                    ' From any other caller the billing form is shown owned by the dashboard,
                    ' loaded and focused, and the list closes.
                    My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                    My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                    My.Forms.BillingForm2.Focus()
                    Me.Close()
                End If
            Else
                ' The other business types pass the id through the dashboard's CallerForm and
                ' DocumentNumber properties instead of a method call, and show the editor owned by
                ' this list, which stays open. Business types other than these two do nothing on
                ' double-click.
                Select Case My.Forms.DashboardForm.BusinessType
                    Case "General"
                        ' If the editor is already visible the double-click is ignored, so a
                        ' document open in it is not replaced.
                        If My.Forms.InvoiceForm2.Visible Then Exit Sub
                        _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                        My.Forms.DashboardForm.CallerForm = "Invoice Search"
                        My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                        My.Forms.InvoiceForm2.Show(Me)

                    Case "Professional"
                        ' The Professional type uses InvoiceForm instead of InvoiceForm2, with the
                        ' same handover through the dashboard.
                        If My.Forms.InvoiceForm.Visible Then Exit Sub
                        _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                        My.Forms.DashboardForm.CallerForm = "Invoice Search"
                        My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                        My.Forms.InvoiceForm.Show(Me)

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes from the context menu always go through the interactive path with confirmation,
    ''' passcode and refresh.
    ''' </summary>
    Private Sub DeleteButtonClick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If ResultsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
            ' Column 5 supplies the customer name that appears in the confirmation, success
            ' message and log entry.
            DeleteInvoice(_selectedInvoiceId, ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

End Class
