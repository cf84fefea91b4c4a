' This form part handles two jobs: a year-end reset of document numbering and the filling of the
' printer choice lists. The reset asks the user to confirm and then runs one transaction on the
' shared `_connection`. It reads the year counter from AppSettings and stamps the next value onto
' eight document tables, then zeroes the per-document counters; it commits only if every step
' succeeds. On the printer side, RefreshPrinterLists clears four combo boxes, fills them with the
' installed printer names and then calls LoadPrinterSettings. LoadPrinterSettings selects the
' stored names from AppConfig and records whether each config row exists. Both database paths open
' `_connection` and close it before returning, so it must be closed when they start.
Imports System.Data.SqlServerCe
Imports System.Management

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    Private Printer_Changed_Flag As Boolean

#Region "Document Counter Reset"
    ''' <summary>
    ''' Runs when the reset link is clicked and refuses at once while `_isLoaded` is False. The read
    ''' and all nine updates share one transaction, so the document tables and the AppSettings
    ''' counters change together or not at all.
    ''' </summary>
    Private Sub ResetDocumentSequences(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ResetSequencesLink.LinkClicked
        If Not _isLoaded Then
            MessageBox.Show("Oops!! It seems that you do not have sufficient rights to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim Msg As String = "This will restart document sequences from 1 for all document types. All documents up to this period will be marked with the previous fiscal year."
        Msg = Msg & Environment.NewLine & Environment.NewLine & "This command is irreversible so we recommend doing a backup first." & Environment.NewLine & Environment.NewLine & "Do you still want to continue?"
        ' The No button is the default, so pressing Enter on the prompt cancels the reset.
        If MessageBox.Show(Msg, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The new year number is the stored AppSettings YearSeq plus one. For example, a stored 3
        ' gives 4, while a NULL value or an empty AppSettings table gives 1.
        Dim YearSeq As Integer = 0
        ' Opened here and closed at the end. Each failure path also closes it, whether or not the
        ' rollback succeeds.
        _connection.Open()
        ' Every command below is bound to this one transaction, and each failure path rolls it
        ' back before leaving.
        Dim tran As SqlCeTransaction = _connection.BeginTransaction
        Dim NewSeq As String = String.Empty
        ' Only the read is guarded here. A failure rolls back, ignores any rollback error, closes
        ' the connection and shows a message without logging.
        Try
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = tran
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = "Select YearSeq from AppSettings"
                ' Only the first AppSettings row is read; any further rows are ignored.
                Using DR As SqlCeDataReader = Cmd.ExecuteReader
                    If DR.Read Then
                        If Not DR.Item("YearSeq") Is System.DBNull.Value Then
                            YearSeq = CInt(DR.Item("YearSeq")) + 1
                        Else
                            YearSeq = 1
                        End If
                    Else
                        YearSeq = 1
                    End If
                End Using
            End Using
        Catch ex As Exception
            Try
                tran.Rollback()
            Catch exx As Exception
            End Try
            If _connection.State = ConnectionState.Open Then _connection.Close()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            ' Rows tagged with the dashboard's current FinancialYearSeq, or not yet tagged,
            ' receive the new year number. For example, with FinancialYearSeq 3 and a new YearSeq
            ' of 4, rows holding 3 or NULL become 4, and rows from older years keep their value.
            Cmd.CommandText = "Update SaleOrderRegister SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            ' If the update fails, the transaction is rolled back. If that rollback also throws,
            ' the connection is closed, the rollback error is logged under a tag ending in "RB",
            ' and the method exits. Otherwise the connection is closed and the original error is
            ' logged. The number in each tag, 0 to 8, tells which update failed.
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 0")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for sale invoices, with the same rollback and logging pattern under
        ' tag 1.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update SaleInvoices SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 1")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for quotations, logged under tag 2 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update QuotationRegister SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 2")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for the pro forma register, logged under tag 3 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update PerformaInvoiceRegister SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 3")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for delivery notes, logged under tag 4 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update DeliveryNoteRegister SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 4")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for sale returns, logged under tag 5 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update SaleReturns SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 5")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for credit notes, logged under tag 6 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update CreditNotes SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 6")
                Exit Sub
            End Try
        End Using
        ' Same stamping step for debit notes, logged under tag 7 on failure.
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "Update DebitNotes SET YearSeq = @YearSeq WHERE YearSeq = @YSeq OR YearSeq IS NULL"
            With Cmd.Parameters
                .AddWithValue("@YearSeq", YearSeq)
                .AddWithValue("@YSeq", My.Forms.DashboardForm.FinancialYearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 7")
                Exit Sub
            End Try
        End Using
        Using Cmd As New SqlCeCommand
            Cmd.Transaction = tran
            Cmd.Connection = _connection
            Cmd.CommandType = CommandType.Text
            ' This update has no WHERE clause, so it applies to every AppSettings row. It sets
            ' each listed counter column to `@Seq` and stores the new YearSeq. It runs last, so
            ' the counters are cleared only after all eight document tables have been stamped. A
            ' failure here still rolls back those earlier stamps.
            Cmd.CommandText = "Update AppSettings SET ReceiptNoSeq = @Seq, InvoiceSeq = @Seq, TaxInvoiceSeq = @Seq, QuotationSeq = @Seq, PerformaInvSeq = @Seq, BillSeq = @Seq, DelNoteSeq = @Seq, POSeq = @Seq, SRSeq = @Seq, SaleOrderSeq = @Seq, YearSeq = @YearSeq, CRSeq = @Seq, DRSeq = @Seq, SuppCRSeq = @Seq, SuppDRSeq = @Seq"
            With Cmd.Parameters
                ' One parameter feeds every counter column, so all document types restart from the
                ' same value.
                .AddWithValue("@Seq", "0")
                .AddWithValue("@YearSeq", YearSeq)
            End With
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tran.Rollback()
                Catch exx As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Reset Seq 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reset Seq 8")
                Exit Sub
            End Try
        End Using
        ' Immediate mode flushes the committed changes to the database file before Commit returns.
        ' The connection is then closed, so LoadSettings3 starts with it closed.
        tran.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        LoadSettings3()
        MessageBox.Show("Document Sequence Resetted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The success event is logged only after the commit, the close and the reload have all
        ' completed.
        DatabaseLogging.LogEvent("Document sequence resetted successfully", "User", "Reset Seq")
    End Sub
#End Region

#Region "Load Printers List"
    ''' <summary>
    ''' The lists are cleared first so that repeated refreshes do not duplicate printer names. The
    ''' installed names are loaded before the saved settings, so each saved choice is applied to
    ''' lists that are already full.
    ''' </summary>
    Private Sub RefreshPrinterLists()
        PrinterA4ComboBox.Items.Clear()
        BarcodeA4ComboBox.Items.Clear()
        BarcodeZplComboBox.Items.Clear()
        PrinterPositionComboBox.Items.Clear()
        LoadInstalledPrinters()
        LoadPrinterSettings()
    End Sub
    ''' <summary>
    ''' Lists every installed printer. Any failure shows a warning instead of throwing. Names added
    ''' before the failure stay in the lists.
    ''' </summary>
    Private Sub LoadInstalledPrinters()
        Try
            ' Each installed name is added to all four boxes, so the lists stay identical in
            ' content and order.
            For Each mo As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                PrinterA4ComboBox.Items.Add(mo)
                BarcodeA4ComboBox.Items.Add(mo)
                BarcodeZplComboBox.Items.Add(mo)
                PrinterPositionComboBox.Items.Add(mo)
            Next
        Catch ex As Exception
            MessageBox.Show("Oops!! Unable to load printers data." & Environment.NewLine & Environment.NewLine &
                            "Possible Reasons:" & Environment.NewLine &
                            "1. There is no installed printer found." & Environment.NewLine &
                            "2. Windows Management Service got corrupted.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs four lookups in AppConfig, one per ConfigType: A4, POS, barcode and ZPL. Each lookup
    ''' sets the matching combo box text and a row-exists flag. A flag is True whenever the row
    ''' exists, even if its value is NULL. For example, a 'PRINTER POS' row holding NULL gives
    ''' `_hasPosPrinter` = True and empty text, while a missing row gives False and empty text.
    ''' </summary>
    Private Sub LoadPrinterSettings()
        _connection.Open()
        Dim dread As SqlCeDataReader = Nothing
        Try
            Dim Requery As String = "Select ConfigValue from AppConfig where ConfigType = 'PRINTER A4'"
            ' Only the first matching row is used. If duplicate ConfigType rows exist, the others
            ' are ignored.
            dread = New SqlCeCommand(Requery, _connection).ExecuteReader
            If dread.Read = True Then
                _a4RowExists = True
                If Not dread.Item("ConfigValue") Is System.DBNull.Value Then
                    PrinterA4ComboBox.Text = dread.Item("ConfigValue").ToString
                Else
                    PrinterA4ComboBox.Text = ""
                End If
            Else
                _a4RowExists = False
                PrinterA4ComboBox.Text = ""
            End If
            ' Each reader is closed before the next ExecuteReader runs on the same connection.
            dread.Close()
            Requery = "Select ConfigValue from AppConfig where ConfigType = 'PRINTER POS'"
            dread = New SqlCeCommand(Requery, _connection).ExecuteReader
            If dread.Read = True Then
                _hasPosPrinter = True
                If Not dread.Item("ConfigValue") Is System.DBNull.Value Then
                    PrinterPositionComboBox.Text = dread.Item("ConfigValue").ToString
                Else
                    PrinterPositionComboBox.Text = ""
                End If
            Else
                _hasPosPrinter = False
                PrinterPositionComboBox.Text = ""
            End If
            ' Same pattern for the POS printer: it sets `_hasPosPrinter` and then closes the
            ' reader before the barcode lookup.
            dread.Close()
            Requery = "Select ConfigValue from AppConfig where ConfigType = 'PRINTER BARCODE'"
            dread = New SqlCeCommand(Requery, _connection).ExecuteReader
            If dread.Read = True Then
                _barcodeRowExists = True
                If Not dread.Item("ConfigValue") Is System.DBNull.Value Then
                    BarcodeA4ComboBox.Text = dread.Item("ConfigValue").ToString
                Else
                    BarcodeA4ComboBox.Text = ""
                End If
            Else
                _barcodeRowExists = False
                BarcodeA4ComboBox.Text = ""
            End If
            dread.Close()
            Requery = "Select ConfigValue from AppConfig where ConfigType = 'PRINTER ZPL'"
            dread = New SqlCeCommand(Requery, _connection).ExecuteReader
            If dread.Read = True Then
                _hasZplPrinter = True
                If Not dread.Item("ConfigValue") Is System.DBNull.Value Then
                    BarcodeZplComboBox.Text = dread.Item("ConfigValue").ToString
                Else
                    BarcodeZplComboBox.Text = ""
                End If
            Else
                _hasZplPrinter = False
                BarcodeZplComboBox.Text = ""
            End If
            dread.Close()
        Finally
            ' There is no Catch block, so a query error reaches the caller, for example
            ' RefreshPrinterLists. Before it does, this block closes any reader still open and the
            ' connection, so the next Open call succeeds.
            If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
            If _connection.State = ConnectionState.Open Then _connection.Close()
        End Try
        ' Cleared only when all four lookups succeed; an exception skips this line and leaves the
        ' flag unchanged.
        _hasPendingTaskFour = False
    End Sub
#End Region
End Class
