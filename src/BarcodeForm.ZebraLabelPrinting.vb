' Loads the ZPL template named "ZPL TEMPLATE 1" from BarcodeTemplates, then fills its placeholders
' for every row of BarcodeTable and sends each label as raw text to a printer, once per unit of
' the row's Qty. Each barcode value joins a one-character prefix from the item name with the
' NextTrackId counter. When AutoSaveCheckBox is checked, the issued barcodes are inserted into
' BarcodeAutoSaved inside a single transaction. After the last row, the counter is written to
' Trackers and the transaction is committed. The shared _sqlConnection is opened twice: briefly to
' read the template, then for the transaction that spans the whole print run.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Partial Public Class BarcodeForm
    Inherits Form

    ''' <summary>
    ''' Builds, prints and optionally records labels for all rows; only the Trackers update and the
    ''' commit at the end make the inserts and the new counter permanent.
    ''' </summary>
    Private Sub GenerateBarcodes2()

        ' Answering No returns before any database or printer work, so nothing changes.
        If MessageBox.Show("Are you sure to generate barcodes?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim zplTemplate As String = String.Empty

        _sqlConnection.Open()
        Dim qry As String = "Select ZPLTemplate from BarcodeTemplates WHERE TemplateName = @Type"
        Dim com As New SqlCeCommand(qry, _sqlConnection)
        com.Parameters.AddWithValue("Type", "ZPL TEMPLATE 1")
        Dim reader As SqlCeDataReader = com.ExecuteReader

        ' Only the first matching row is read. If no row matches, the method shows an error and
        ' exits. A row whose value is DBNull leaves zplTemplate empty, and the check below catches
        ' that.
        If reader.Read() Then
            If reader("ZPLTemplate") IsNot DBNull.Value Then
                zplTemplate = reader("ZPLTemplate").ToString
            End If
        Else
            MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            reader.Close()
            _sqlConnection.Close()
            Exit Sub
        End If

        reader.Close()
        _sqlConnection.Close()

        If zplTemplate = String.Empty Then
            MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim flname As String = String.Empty
        Dim sn As String = String.Empty
        Dim bcline1 As String = String.Empty
        Dim bcline2 As String = String.Empty
        Dim rfid As String = String.Empty
        Dim itemname As String = String.Empty
        ' i counts the copies printed for the current row. It is reset to 1 for every row, and
        ' btno holds how many copies to print.
        Dim i As Integer = 1
        Dim btno As Integer = 1
        Dim ord As String = String.Empty
        Dim txt As String = String.Empty

        Dim t As SqlCeTransaction

        _sqlConnection.Open()
        ' One transaction holds every insert and the final Trackers update, so a failure anywhere
        ' rolls all of them back together.
        t = _sqlConnection.BeginTransaction
        Cursor = Cursors.WaitCursor

        Try

            For Each itr As DataRow In BarcodeTable.Rows
                itemname = itr("ItemName").ToString
                rfid = itr("ItemId").ToString
                flname = If(itemname.Length > 0, itemname.Substring(0, 1), "")
                ' Val reads the leading number of Qty, and a non-numeric value yields 0, so that
                ' row prints nothing but still consumes a counter value below. Math.Round rounds
                ' halves to even: "2.5" gives 2 and "3.6" gives 4.
                btno = Math.Round(Val(itr("Qty").ToString))
                sn = itr("HeaderText").ToString
                bcline1 = itr("Line1").ToString
                bcline2 = itr("Line2").ToString

                i = 1

                ' The prefix falls back to "A" when the name is empty, starts with "#" or "-", or
                ' starts with any character that is not a letter or digit. For example, "#Bolt"
                ' gives "A" and "bolt" keeps "b" in lower case.
                If flname = "" OrElse flname = "#" OrElse flname = "-" Then
                    flname = "A"
                ElseIf Not Regex.IsMatch(flname, "[a-z0-9]", RegexOptions.IgnoreCase) Then
                    flname = "A"
                End If

                txt = zplTemplate

                While i <= btno
                    ' txt is restored from the template for each copy, so that every label starts
                    ' with its placeholders intact.
                    txt = zplTemplate

                    txt = txt.Replace("[header_1]", sn)
                    ' With prefix "B" and NextTrackId 105, the barcode text becomes "B105".
                    txt = txt.Replace("[barcode_seq]", flname & NextTrackId.ToString)

                    txt = txt.Replace("[line_1]", bcline1)
                    txt = txt.Replace("[line_2]", bcline2)

                    ord = "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId) VALUES (@ProductId, @BarcodeId)"

                    ' Without increment mode, every copy of a row carries the same barcode. Only
                    ' the first copy is inserted, which records one row per item rather than one
                    ' per label.
                    If IncrementCheckBox.Checked = False And i = 1 Then
                        If AutoSaveCheckBox.Checked Then

                            Using cmd1 As New SqlCeCommand
                                With cmd1
                                    .Transaction = t
                                    .Connection = _sqlConnection
                                    .CommandType = CommandType.Text
                                    .CommandText = ord
                                    .Parameters.AddWithValue("@ProductId", rfid)
                                    ' The saved BarcodeId is built the same way as the printed
                                    ' [barcode_seq], so the stored row matches the label.
                                    .Parameters.AddWithValue("@BarcodeId", flname & NextTrackId)
                                End With

                                ' A failed insert rolls back the whole transaction, which also
                                ' discards the inserts of earlier rows. The method then closes the
                                ' connection, logs the error and exits without updating Trackers.
                                Try
                                    cmd1.ExecuteNonQuery()
                                Catch ex As Exception
                                    ' If the rollback itself throws, the failure is logged under
                                    ' the separate "RB" source and the method exits at once.
                                    Try
                                        t.Rollback()
                                        t.Dispose()
                                        cmd1.Dispose()
                                    Catch exx As Exception
                                        t.Dispose()
                                        cmd1.Dispose()
                                        Cursor = Cursors.Default
                                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try

                                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

                                    t.Dispose()
                                    cmd1.Dispose()
                                    Cursor = Cursors.Default
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                    Exit Sub
                                End Try
                            End Using

                        End If
                    End If

                    ' In increment mode each copy has its own counter value, so every copy is
                    ' inserted.
                    If IncrementCheckBox.Checked Then
                        If AutoSaveCheckBox.Checked Then

                            Using cmd As New SqlCeCommand
                                With cmd
                                    .Transaction = t
                                    .Connection = _sqlConnection
                                    .CommandType = CommandType.Text
                                    .CommandText = ord
                                    .Parameters.AddWithValue("@ProductId", rfid)
                                    .Parameters.AddWithValue("@BarcodeId", flname & NextTrackId)
                                End With

                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        t.Rollback()
                                        t.Dispose()
                                        cmd.Dispose()
                                    Catch exx As Exception
                                        t.Dispose()
                                        cmd.Dispose()
                                        Cursor = Cursors.Default
                                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try

                                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

                                    t.Dispose()
                                    cmd.Dispose()
                                    Cursor = Cursors.Default
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                    Exit Sub
                                End Try
                            End Using

                        End If
                    End If

                    ' i is advanced before printing. This does not affect the current label,
                    ' because txt is already built.
                    i += 1

                    ' With no configured printer name, a print dialog opens for every label.
                    ' Cancelling it skips that label, but the counter change and any insert for it
                    ' have already happened.
                    If DashboardForm.ZplPrinterName = String.Empty Then
                        Dim pd As New PrintDialog
                        pd.PrinterSettings = New PrinterSettings

                        If pd.ShowDialog(Me) = DialogResult.OK Then
                            RawPrinterService.SendStringToPrinter(pd.PrinterSettings.PrinterName, txt)
                        End If
                    Else
                        RawPrinterService.SendStringToPrinter(DashboardForm.ZplPrinterName, txt)
                    End If

                    If IncrementCheckBox.Checked Then
                        ' In increment mode the counter advances per copy. For example, starting
                        ' at 100 with Qty 2, the labels read 100 and 101.
                        NextTrackId += 1
                    End If

                End While

                ' The counter also advances once after each row, so the next row never reuses an
                ' id. In the increment example above it ends at 103; without increment mode, Qty 3
                ' starting at 100 prints 100 three times and ends at 101.
                NextTrackId += 1
            Next

        Catch ex As Exception
            ' Any other failure, such as an error while printing, rolls back all inserts. A failed
            ' rollback is ignored so that the cleanup and the message below still run.
            Try
                t.Rollback()
            Catch
            End Try
            t.Dispose()
            If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened While Generating Barcodes!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ord = String.Empty

        ' The statement has no WHERE clause, so every row of Trackers receives NextTrackId. That
        ' value is the first id not yet used.
        ord = "Update Trackers set BarcodeTrackId = @BarcodeTrackId"

        Using cmd2 As New SqlCeCommand

            With cmd2
                .Transaction = t
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = ord
                .Parameters.AddWithValue("@BarcodeTrackId", NextTrackId)
            End With

            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    t.Rollback()
                    t.Dispose()
                    cmd2.Dispose()
                    Cursor = Cursors.Default
                Catch exx As Exception
                    t.Dispose()
                    cmd2.Dispose()
                    Cursor = Cursors.Default
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Barcode Generate 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

                t.Dispose()
                cmd2.Dispose()
                Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 2")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate flushes the committed inserts and counter to the database file
        ' before the call returns.
        t.Commit(CommitMode.Immediate)

        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

        Cursor = Cursors.Default

        Cursor = Cursors.Default
    End Sub

End Class
