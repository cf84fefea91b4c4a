' Prints ZPL labels for every row of BarcodeTable and, when auto-save is ticked, records each
' generated barcode ID in BarcodeAutoSaved. The work runs inside one SQL CE transaction that ends
' by saving the counter to Trackers. The user first confirms, then a stored template is read. Each
' label is filled from the row and sent to the printer through OpenPort, ClearBuffer, SendCommand
' and ClosePort. The form-level NextTrackId supplies the numeric part of every barcode, and
' _sqlConnection is shared by all steps, so it must be closed on entry because the method opens it
' itself.
Imports System.Data
Imports System.Data.OleDb

Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing

Partial Public Class BarcodeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one label text per unit of each row's Qty, prints it at once, then persists the next
    ''' free tracker value; nothing is written to the database unless the final commit is reached.
    ''' </summary>
    Private Sub GenerateBarcodes3()

        If MessageBox.Show("Are you sure to generate barcodes?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim template As String = String.Empty
            _sqlConnection.Open()
            ' Only the template named "ZPL TEMPLATE 1" is used; its placeholders [header_1],
            ' [barcode_seq], [line_1] and [line_2] are replaced per label further down.
            Dim sqls As String = "Select ZPLTemplate from BarcodeTemplates WHERE TemplateName = @Type"
            Dim cmds As New SqlCeCommand(sqls, _sqlConnection)
            cmds.Parameters.AddWithValue("Type", "ZPL TEMPLATE 1")
            Dim rd As SqlCeDataReader = cmds.ExecuteReader
            ' A missing row and a null or empty template both end the method with the same error,
            ' before any label is printed or any transaction exists.
            If rd.Read Then
                If Not rd.Item("ZPLTemplate") Is DBNull.Value Then
                    template = rd.Item("ZPLTemplate").ToString
                End If
            Else
                MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                rd.Close()
                _sqlConnection.Close()
                Exit Sub
            End If
            rd.Close()
            _sqlConnection.Close()
            If template = String.Empty Then
                MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim head As String = String.Empty
            Dim line1 As String = String.Empty
            Dim line2 As String = String.Empty
            Dim bd As String = String.Empty
            Dim itname As String = String.Empty
            Dim i As Integer = 1
            Dim bcv As Integer = 1

            Dim hsd As String = String.Empty
            Dim bgr As String = String.Empty
            Dim brcd As String = String.Empty
            ' The connection is reopened because it was closed after the template read, and it
            ' stays open until commit or an error path closes it.
            _sqlConnection.Open()
            ' Every insert and the final tracker update are enlisted here, so a failure anywhere
            ' rolls back all auto-saved IDs from earlier rows too.
            Dim insBarData As SqlCeTransaction = _sqlConnection.BeginTransaction
            Me.Cursor = Cursors.WaitCursor
            For Each row As DataRow In BarcodeTable.Rows
                itname = row("ItemName").ToString
                bd = row("ItemId").ToString
                ' The prefix is the first character of the item name, for example "Bolt" gives
                ' "B".
                hsd = If(itname.Length > 0, itname.Substring(0, 1), String.Empty)
                ' Val yields 0 for non-numeric text, so such a row prints nothing but still
                ' advances NextTrackId.
                bcv = Val(row("Qty").ToString)
                head = row("HeaderText").ToString
                line1 = row("Line1").ToString
                line2 = row("Line2").ToString
                i = 1
                ' Empty names and names starting with '#', '-' or any character other than an
                ' ASCII letter or digit fall back to the prefix "A"; a leading digit is kept.
                If hsd = "" OrElse hsd = "#" OrElse hsd = "-" Then
                    hsd = "A"
                ElseIf Not Regex.IsMatch(hsd, "[a-z0-9]", RegexOptions.IgnoreCase) Then
                    hsd = "A"
                End If
                bgr = template
                Do While i <= bcv
                    ' The label text is rebuilt from the untouched template on each pass, so
                    ' replacements from the previous label never carry over.
                    bgr = template
                    Try
                        bgr = bgr.Replace("[header_1]", head)
                        ' The barcode is prefix plus counter, for example "B" and 100 give "B100".
                        bgr = bgr.Replace("[barcode_seq]", hsd & NextTrackId.ToString)
                        bgr = bgr.Replace("[line_1]", line1)
                        bgr = bgr.Replace("[line_2]", line2)
                        brcd = "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId) VALUES (@ProductId, @BarcodeId)"
                        ' Without incrementing, all labels of a row share one barcode, so only the
                        ' first pass saves it; with incrementing, each label has its own ID and
                        ' each one is saved.
                        If IncrementCheckBox.Checked = False And i = 1 Then
                            If AutoSaveCheckBox.Checked = True Then
                                Using ins As New SqlCeCommand
                                    With ins
                                        .Transaction = insBarData
                                        .Connection = _sqlConnection
                                        .CommandType = CommandType.Text
                                        .CommandText = brcd
                                        .Parameters.AddWithValue("@ProductId", bd)
                                        .Parameters.AddWithValue("@BarcodeId", hsd & NextTrackId)
                                    End With
                                    Try
                                        ins.ExecuteNonQuery()
                                    Catch ex As Exception
                                        ' If the rollback succeeds, control continues after this
                                        ' inner Try to close the connection, report and log the
                                        ' insert error; if the rollback itself fails, the rollback
                                        ' error is logged instead and the method exits here.
                                        Try
                                            insBarData.Rollback()
                                            insBarData.Dispose()
                                            ins.Dispose()
                                        Catch ex1 As Exception
                                            insBarData.Dispose()
                                            ins.Dispose()
                                            Me.Cursor = Cursors.Default
                                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                                        insBarData.Dispose()
                                        ins.Dispose()
                                        Me.Cursor = Cursors.Default
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        ' Only the first 250 characters of the exception text are
                                        ' sent to the log.
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                        Exit Sub
                                    End Try
                                End Using
                            End If
                        Else
                            If IncrementCheckBox.Checked = True Then
                                If AutoSaveCheckBox.Checked = True Then
                                    Using ins As New SqlCeCommand
                                        With ins
                                            .Transaction = insBarData
                                            .Connection = _sqlConnection
                                            .CommandType = CommandType.Text
                                            .CommandText = brcd
                                            .Parameters.AddWithValue("@ProductId", bd)
                                            .Parameters.AddWithValue("@BarcodeId", hsd & NextTrackId)
                                        End With
                                        Try
                                            ins.ExecuteNonQuery()
                                        Catch ex As Exception
                                            Try
                                                insBarData.Rollback()
                                                insBarData.Dispose()
                                                ins.Dispose()
                                            Catch ex1 As Exception
                                                insBarData.Dispose()
                                                ins.Dispose()
                                                Me.Cursor = Cursors.Default
                                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                Exit Sub
                                            End Try
                                            If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                                            insBarData.Dispose()
                                            ins.Dispose()
                                            Me.Cursor = Cursors.Default
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                            Exit Sub
                                        End Try
                                    End Using
                                End If

                            End If
                        End If

                        i = i + 1
                        ' The port is opened and closed for every single label, using the printer
                        ' name held by DashboardForm.
                        OpenPort(DashboardForm.ZplPrinterName)
                        ClearBuffer()
                        SendCommand(bgr)
                        ClosePort()
                        ' Counter trace with incrementing on, Qty 3 and NextTrackId 100: labels
                        ' B100, B101 and B102 print, the counter reaches 103 here, then the
                        ' per-row step below makes it 104.
                        If IncrementCheckBox.Checked = True Then
                            NextTrackId += 1
                        End If
                    Catch ex As Exception
                        Try
                            insBarData.Rollback()
                        Catch
                        End Try
                        insBarData.Dispose()
                        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Something Wrong Happened While Generating Barcodes!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                Loop
                ' Runs once per row in both modes, so with incrementing off and Qty 3 from 100,
                ' all three labels read B100 and the counter ends at 101.
                NextTrackId += 1
            Next
            Dim sq As String = String.Empty
            ' The statement has no WHERE clause, so every Trackers row receives the final counter,
            ' which becomes the starting value for the next run.
            sq = "Update Trackers set BarcodeTrackId = @BarcodeTrackId"
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = insBarData
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = sq
                    .Parameters.AddWithValue("@BarcodeTrackId", NextTrackId)
                End With
                Try
                    sqlcmd.ExecuteNonQuery()
                Catch ex As Exception

                    Try
                        insBarData.Rollback()
                        insBarData.Dispose()
                        sqlcmd.Dispose()
                        Me.Cursor = Cursors.Default
                    Catch ex1 As Exception
                        insBarData.Dispose()
                        sqlcmd.Dispose()
                        Me.Cursor = Cursors.Default
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Barcode Generate 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    insBarData.Dispose() : sqlcmd.Dispose()

                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 2")
                    Exit Sub
                End Try
            End Using
            ' Commit is the only point where the auto-saved IDs and the new tracker value become
            ' permanent; CommitMode.Immediate flushes them to the database file at once.
            insBarData.Commit(CommitMode.Immediate)
            If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
            Me.Cursor = Cursors.Default

        End If
    End Sub


End Class
