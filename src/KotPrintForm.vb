' Prints KoT slips for a table or take-away order, either saving a new order first or reprinting
' one already stored. For a new order, PrintKot splits the caller's item table by kitchen. For
' each kitchen that has items, it writes one KoTRegister row, its KoTParticulars rows and
' HoldTableKoTPrint quantities, all inside one transaction. Both paths leave objKitchener with one
' (register Id, KitchenId) row per ticket. btnPrint then reloads each ticket from the database,
' renders it to PDF through a shared local report and sends it to that kitchen's printer. The
' caller must set the Friend fields before the form loads, because Form_Load reads them at once.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe

Public Class KotPrintForm
    ''' <summary>
    ''' cs feeds both the shared connection cn and the short-lived connections that the adapter
    ''' fills open for themselves.
    ''' </summary>
    Dim cs As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Each method opens and closes this connection itself. A method must not be entered while
    ''' another one still has it open.
    ''' </summary>
    Dim cn As New SqlCeConnection(cs)

    ''' <summary>
    ''' This value selects the mode. Empty means a new, unsaved KoT built from _itemsTable; any
    ''' other value is a KoTRegister Id to load and reprint.
    ''' </summary>
    Friend _kotId As String = String.Empty
    Friend _tableId As String = String.Empty
    Friend _tableNo As String = String.Empty
    Friend sServedBy As String = String.Empty
    Friend _extraText As String = String.Empty
    Friend _kotType As String = String.Empty
    Friend _kotNo As String = String.Empty
    ''' <summary>
    ''' For a new KoT the caller supplies the rows. The first four columns must be ItemId, ItemName,
    ''' Quantity and KitchenId in that order, because PrintKot adds copies positionally. For a
    ''' reprint, fillprog builds this table with three columns.
    ''' </summary>
    Friend _itemsTable As New DataTable
    ''' <summary>
    ''' Working set for one kitchen at a time. It is refilled for each kitchen row in PrintKot and
    ''' written to the database from there.
    ''' </summary>
    Friend _printItemsTable As New DataTable
    ''' <summary>
    ''' Quantities already sent for this table, looked up by ItemId with a KotPrintQty column. This
    ''' form only reads it.
    ''' </summary>
    Friend _holdTable As New DataTable
    Friend _tokenNo As String = String.Empty
    ''' <summary>
    ''' The list of tickets to print, as register Id plus KitchenId. PrintKot or fillprog fills it,
    ''' and btnPrint walks it.
    ''' </summary>
    Private objKitchener As New DataTable
    Private sKitchen As String = String.Empty
    Friend _darkTheme As Boolean = False

    ''' <summary>
    ''' Ends up pointing at one of the shared report objects rather than a private report.
    ''' </summary>
    Private kotreport As New LocalReport
    Private Sub Form_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '=============Kitchen Register=========== 
        objKitchener.Columns.Add("Id", GetType(Integer))
        ' These two columns match the positional Rows.Add calls in PrintKot and fillprog: register
        ' Id first, kitchen second.
        objKitchener.Columns.Add("KitchenId", GetType(Integer))

        ' Copy followed by clearing the rows leaves an empty table with the same columns as the
        ' caller's item table, ready for per-kitchen filtering.
        _printItemsTable = _itemsTable.Copy
        _printItemsTable.Rows.Clear()
        _printItemsTable.AcceptChanges()

        ' A new KoT is only shown in the grid here; nothing is saved until the print button is
        ' pressed.
        If _kotId = String.Empty Then
            Text = "New KoT - Table No. " & _tableNo & " - " & _kotType & " - Unsaved"
            frmbillprint()
        Else
            ' fillprog must run before the title is built, since it loads _kotNo, _tableNo,
            ' _kotType and sKitchen from the stored ticket.
            fillprog(_kotId)
            If _kotType = "Take Away" Then
                Text = "KoT: " & _kotNo & " - " & _kotType & " - " & sKitchen & " - Print"
            Else
                Text = "KoT: " & _kotNo & " - Table No.:" & _tableNo & " - " & _kotType & " - " & sKitchen & " - Print"
            End If
        End If
        ' The dark theme recolors the button and grid header with the same dark blue, and uses
        ' grey shades for the form and cells.
        If _darkTheme Then
            PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
            Me.BackColor = System.Drawing.Color.DarkGray
            ItemsGrid.BackgroundColor = Color.DarkGray
            ItemsGrid.DefaultCellStyle.BackColor = Color.Silver
            ItemsGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        End If
    End Sub
    ''' <summary>
    ''' Binds whichever item table is current to the grid with taller rows, clearing the default
    ''' selection so no row looks picked.
    ''' </summary>
    Private Sub frmbillprint()
        ItemsGrid.RowTemplate.Height = 30
        ItemsGrid.DataSource = _itemsTable
        ItemsGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Saves a new KoT (if any), prints every ticket in objKitchener and closes the form. For a
    ''' reprint the save block is skipped and only printing runs.
    ''' </summary>
    Private Sub PrintKot(sender As System.Object, e As EventArgs) Handles PrintButton.Click
        If _kotId = String.Empty Then
            Dim lId As String = String.Empty
            Dim strquery As String = String.Empty
            Dim objKoTID As String = String.Empty
            ' Starts with an empty ticket list so only tickets saved in this run get printed.
            objKitchener.Rows.Clear()
            cn.Open()
            Dim tra As SqlCeTransaction
            ' Every insert and update below shares this transaction. Any failure rolls it back and
            ' returns before printing, leaving the form open.
            tra = cn.BeginTransaction
            ' Each row of the billing form's ParticularsTable is treated as a kitchen, using its
            ' Id and KitchenName columns.
            For Each itmkitchy As DataRow In My.Forms.BillingForm3.ParticularsTable.Rows
                ' Cleared per kitchen so items from the previous kitchen are not saved again under
                ' this one.
                _printItemsTable.Rows.Clear()
                _printItemsTable.AcceptChanges()
                For Each itmpart As DataRow In _itemsTable.Rows
                    ' Comparing as strings lets the match work even if the two Id columns have
                    ' different data types.
                    If itmpart("KitchenId").ToString = itmkitchy("Id").ToString Then
                        _printItemsTable.Rows.Add(itmpart("ItemId").ToString, itmpart("ItemName").ToString, itmpart("Quantity").ToString, itmpart("KitchenId").ToString)
                    End If
                Next
                ' A kitchen with no matching items gets no register row, no number and no
                ' printout.
                If _printItemsTable.Rows.Count > 0 Then
                    Using cmd4 As New SqlCeCommand
                        cmd4.Transaction = tra
                        cmd4.Connection = cn
                        cmd4.CommandType = CommandType.Text
                        ' The KoT number is today's register count plus one. For example, 4 rows
                        ' dated today gives "5". The query runs again for each kitchen inside the
                        ' same transaction, so a second kitchen counts the first kitchen's new row
                        ' and gets "6".
                        cmd4.CommandText = "Select Count(Id) As Expr1 from KoTRegister where DATEDIFF(day, TranDate, @TranDate) = 0"
                        cmd4.Parameters.AddWithValue("TranDate", Now)
                        Using sdr4 As SqlCeDataReader = cmd4.ExecuteReader()
                            If sdr4.Read() Then
                                If Not sdr4("Expr1") Is DBNull.Value Then
                                    objKoTID = Val(sdr4("Expr1")) + 1
                                Else
                                    objKoTID = "1"
                                End If
                            Else
                                objKoTID = "1"
                            End If
                        End Using
                    End Using

                    strquery = String.Empty
                    strquery &= "INSERT INTO KoTRegister (KitchenId, Kitchen, TokenNo, KotType, KoTNo, TranDate, TableId, TableNo, ServedBy, AdditionalNotes, CreatedBy, CreatedOn) "
                    strquery &= "VALUES (@KitchenId, @Kitchen, @TokenNo, @KotType, @KoTNo, @TranDate, @TableId, @TableNo, @ServedBy, @AdditionalNotes, @CreatedBy, @CreatedOn)"
                    Using cmd1 As New SqlCeCommand
                        cmd1.Transaction = tra
                        cmd1.Connection = cn
                        cmd1.CommandType = CommandType.Text
                        cmd1.CommandText = strquery
                        With cmd1
                            .Parameters.AddWithValue("@Kitchen", itmkitchy("KitchenName").ToString)
                            .Parameters.AddWithValue("@KitchenId", itmkitchy("Id").ToString)
                            .Parameters.AddWithValue("@TokenNo", _tokenNo)
                            .Parameters.AddWithValue("@KoTType", _kotType)
                            .Parameters.AddWithValue("@KoTNo", objKoTID)
                            ' TranDate stores only the date, which the day count above compares
                            ' against. CreatedOn keeps the full time.
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                            .Parameters.AddWithValue("@TableId", _tableId)
                            .Parameters.AddWithValue("@TableNo", _tableNo)
                            .Parameters.AddWithValue("@ServedBy", sServedBy)
                            .Parameters.AddWithValue("@AdditionalNotes", Trim(NotesTextBox.Text))
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            cmd1.ExecuteNonQuery()
                            ' The command is reused on the same connection right after the insert,
                            ' so @@IDENTITY returns the Id of the register row just written.
                            cmd1.CommandText = "Select @@IDENTITY"
                            lId = Convert.ToInt32(cmd1.ExecuteScalar())

                            ' Records the new ticket for btnPrint and for the particulars and hold
                            ' writes that follow.
                            objKitchener.Rows.Add(lId, Val(itmkitchy("Id")))
                        Catch ex As Exception
                            ' Error path: roll back everything written so far in this run, close
                            ' the connection, tell the user and log the error, then stop without
                            ' printing.
                            Try
                                tra.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "KoT Save 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "KoT Save 1")
                            Exit Sub
                        End Try
                    End Using

                    strquery = String.Empty
                    strquery &= "INSERT INTO KoTParticulars (KoTId, ItemId, ItemName, Qty) "
                    strquery &= "VALUES (@KoTId, @ItemId, @ItemName, @Qty)"
                    ' One KoTParticulars row per item of this kitchen, all tied to the register Id
                    ' from the insert above.
                    For Each dr2 As DataRow In _printItemsTable.Rows
                        Using cmd3 As New SqlCeCommand
                            cmd3.Transaction = tra
                            cmd3.Connection = cn
                            cmd3.CommandType = CommandType.Text
                            cmd3.CommandText = strquery
                            With cmd3
                                .Parameters.AddWithValue("@KoTId", lId)
                                .Parameters.AddWithValue("@ItemId", dr2("ItemId").ToString)
                                .Parameters.AddWithValue("@ItemName", dr2("ItemName").ToString)
                                .Parameters.AddWithValue("@Qty", dr2("Quantity").ToString)
                            End With
                            Try
                                cmd3.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    tra.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "KoT Save 2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cn.State = ConnectionState.Open Then
                                    cn.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "KoT Save 2")
                                Exit Sub
                            End Try
                        End Using
                    Next

                    Dim hold As Integer = 0
                    Dim holdqty As String = String.Empty
                    For Each dr4 As DataRow In _printItemsTable.Rows
                        ' Select returns the matching hold rows. FirstOrDefault gives Nothing when
                        ' none match, and IndexOf(Nothing) is -1, which chooses the insert branch
                        ' below.
                        hold = _holdTable.Rows.IndexOf(_holdTable.Select(String.Format("ItemId = {0}", dr4("ItemId"))).FirstOrDefault)
                        If hold < 0 Then
                            strquery = "INSERT HoldTableKoTPrint (TableId, ItemId, KotPrintQty) "
                            strquery &= "VALUES (@TableId, @ItemId, @KotPrintQty)"
                            holdqty = dr4("Quantity").ToString
                        Else
                            strquery = "UPDATE HoldTableKoTPrint Set KotPrintQty = @KotPrintQty WHERE TableId = @TableId AND ItemId = @ItemId"
                            ' An item already held is topped up rather than duplicated. For
                            ' example, 2 held plus 3 now printed stores 5.
                            holdqty = Val(dr4("Quantity").ToString) + Val(_holdTable.Rows(hold)("KotPrintQty"))
                        End If
                        Using cmd9 As New SqlCeCommand
                            cmd9.Transaction = tra
                            cmd9.Connection = cn
                            cmd9.CommandType = CommandType.Text
                            cmd9.CommandText = strquery
                            With cmd9
                                .Parameters.AddWithValue("@TableId", _tableId)
                                .Parameters.AddWithValue("@ItemId", dr4("ItemId").ToString)
                                .Parameters.AddWithValue("@KotPrintQty", holdqty)
                            End With
                            Try
                                cmd9.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    tra.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "KoT Save 3 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cn.State = ConnectionState.Open Then
                                    cn.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "KoT Save 3")
                                Exit Sub
                            End Try
                        End Using
                    Next

                End If
            Next

            ' Immediate commit writes every kitchen's rows to disk at once, before any printing
            ' starts.
            tra.Commit(CommitMode.Immediate)
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End If

        ' Both modes reach this point. A new KoT prints only after a successful commit; a reprint
        ' prints the single row that fillprog added.
        Me.Cursor = Cursors.WaitCursor
        btnPrint()
        Me.Cursor = Cursors.Default
        ' The form closes even if btnPrint stopped early because of a missing printer or a print
        ' error.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads a stored ticket for reprinting: header fields, notes, items and the single
    ''' objKitchener row that btnPrint will use.
    ''' </summary>
    Private Sub fillprog(ByVal sId As String)
        ' Notes are already stored with this ticket, so editing them here would have no effect.
        NotesTextBox.Enabled = False

        Dim lkitchenId As String = String.Empty
        cn.Open()
        Dim sSql = "Select * from KoTRegister where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sSql, cn)
        cmd.Parameters.AddWithValue("Id", sId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            If Not dr("KoTNo") Is DBNull.Value Then
                _kotNo = dr("KoTNo").ToString()
            End If
            If Not dr("TableNo") Is DBNull.Value Then
                _tableNo = dr("TableNo").ToString()
            End If
            If Not dr("Kitchen") Is DBNull.Value Then
                sKitchen = dr("Kitchen").ToString()
            End If
            If Not dr("KitchenId") Is DBNull.Value Then
                lkitchenId = dr("KitchenId").ToString()
            End If
            If Not dr("TokenNo") Is DBNull.Value Then
                _tokenNo = dr("TokenNo").ToString()
            End If
            If Not dr("KoTType") Is DBNull.Value Then
                _kotType = dr("KoTType").ToString()
            End If
            If Not dr("AdditionalNotes") Is DBNull.Value Then
                NotesTextBox.Text = dr("AdditionalNotes").ToString()
            End If
        End If
        dr.Close()
        ' Val turns a missing KitchenId (empty string) into 0, so the row can still be added.
        objKitchener.Rows.Add(sId, Val(lkitchenId))

        Dim dtposh = New DataTable()
        sSql = "Select * from KoTParticulars where KoTId = @KoTId Order By Id ASC"
        ' The particulars are filled through a separate connection, while cn stays open until
        ' after the fill.
        Using cn3 As New SqlCeConnection(cs)
            Using cmd3 As New SqlCeCommand(sSql, cn3)
                cmd3.Parameters.AddWithValue("@KoTId", sId)
                Using sda As New SqlCeDataAdapter(cmd3)
                    sda.Fill(dtposh)
                End Using
            End Using
        End Using
        cn.Close()

        ' Columns are added here because a reprint starts with an empty _itemsTable that has no
        ' schema.
        _itemsTable.Columns.Add("ItemId", GetType(String))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("Quantity", GetType(String))
        For Each dr2 As DataRow In dtposh.Rows
            _itemsTable.Rows.Add(dr2("ItemId").ToString, dr2("ItemName").ToString, dr2("Qty").ToString)
        Next

        frmbillprint()
    End Sub
    ''' <summary>
    ''' Prints each ticket in objKitchener. It rebuilds the report data from the database for every
    ''' ticket, so the output matches what was saved.
    ''' </summary>
    Private Sub btnPrint()
        ' The print tables take their columns from PrepareReports, once.
        If InvoicePrinter2._tablesInitialized = False Then
            InvoicePrinter2.PrepareReports()
            InvoicePrinter2._tablesInitialized = True
        End If
        If objKitchener.Rows.Count > 0 Then
            Dim sPrnName As String = String.Empty
            Dim sPrint As String = String.Empty
            Dim sParam As String = String.Empty
            Dim sTId As String = String.Empty
            Dim sDate As String = String.Empty
            Dim sServedName As String = String.Empty
            Dim sNotes As String = String.Empty
            Dim sType As String = String.Empty
            Dim sKitchen As String = String.Empty
            Dim sToken As String = String.Empty
            Dim sCName As String = String.Empty
            Dim lContact As String = String.Empty
            For Each dr1 As DataRow In objKitchener.Rows
                ' Reset for each ticket so that a NULL column does not carry over a value from the
                ' previous ticket.
                sPrnName = String.Empty
                sPrint = String.Empty
                sParam = String.Empty
                sTId = String.Empty
                sDate = String.Empty
                sServedName = String.Empty
                sNotes = String.Empty
                sType = String.Empty
                sKitchen = String.Empty
                sToken = String.Empty
                sCName = String.Empty
                lContact = String.Empty

                cn.Open()
                Dim sSql = "Select * from KoTRegister where Id = @Id"
                Dim cmd4 As SqlCeCommand = New SqlCeCommand(sSql, cn)
                cmd4.Parameters.AddWithValue("Id", dr1("Id").ToString)
                Dim dr4 As SqlCeDataReader = cmd4.ExecuteReader()
                If dr4.Read() Then
                    If Not dr4("KoTNo") Is DBNull.Value Then
                        sTId = dr4("KoTNo").ToString()
                    End If
                    If Not dr4("TableNo") Is DBNull.Value Then
                        ' sDate carries the table number into the report row.
                        sDate = dr4("TableNo").ToString()
                    End If
                    If Not dr4("ServedBy") Is DBNull.Value Then
                        ' The stored ServedBy value is turned into an employee name for the
                        ' printout.
                        sServedName = AppUtilities.GetEmployeeName(dr4("ServedBy").ToString())
                    End If
                    If Not dr4("AdditionalNotes") Is DBNull.Value Then
                        sNotes = dr4("AdditionalNotes").ToString()
                    End If
                    If Not dr4("KoTType") Is DBNull.Value Then
                        sType = dr4("KoTType").ToString()
                    End If
                    If Not dr4("Kitchen") Is DBNull.Value Then
                        sKitchen = dr4("Kitchen").ToString()
                    End If
                    If Not dr4("TokenNo") Is DBNull.Value Then
                        sToken = dr4("TokenNo").ToString()
                    End If
                    If Not dr4("CustomerName") Is DBNull.Value Then
                        sCName = dr4("CustomerName").ToString()
                    End If
                    If Not dr4("ContactNo") Is DBNull.Value Then
                        lContact = dr4("ContactNo").ToString()
                    End If
                End If
                dr4.Close()
                InvoicePrinter2._kotMainTable.Clear()
                ' The main table holds one row per ticket. The printed date is the time of
                ' printing, not the stored TranDate.
                InvoicePrinter2._kotMainTable.Rows.Add("1", sKitchen, sTId, sToken, sCName, lContact, sDate, sServedName, Now.ToLongDateString, sType, sNotes)

                sSql = "SELECT * from KoTParticulars where KoTId = @Id Order By Id ASC"
                Dim dt2 As New DataTable()
                Using cn1 As New SqlCeConnection(cs)
                    Using cmd5 As New SqlCeCommand(sSql, cn1)
                        cmd5.Parameters.AddWithValue("@Id", dr1("Id").ToString)
                        Using sda As New SqlCeDataAdapter(cmd5)
                            sda.Fill(dt2)
                        End Using
                    End Using
                End Using
                InvoicePrinter2._kotParticularTable.Clear()
                ' Item lines are numbered from 1 in the order of their KoTParticulars Id.
                Dim i As Integer = 1
                For Each dr2 As DataRow In dt2.Rows
                    InvoicePrinter2._kotParticularTable.Rows.Add(i, dr2("ItemName").ToString, dr2("Qty").ToString)
                    i = i + 1
                Next

                ' Printer settings come from the ticket's kitchen. A deleted or unknown kitchen
                ' yields no row, which leaves the printer, size and scale strings empty so the
                ' defaults below apply.
                sSql = "Select * from KitchenMaster where Id = @Id and Deleted = 0"
                Dim cmd3 As SqlCeCommand = New SqlCeCommand(sSql, cn)
                cmd3.Parameters.AddWithValue("Id", dr1("KitchenId").ToString)
                dr4 = cmd3.ExecuteReader()
                If dr4.Read() Then
                    If Not dr4("KoTPrinter") Is DBNull.Value Then
                        sPrnName = dr4("KotPrinter").ToString
                    End If
                    If Not dr4("KoTPrintSize") Is DBNull.Value Then
                        sPrint = dr4("KotPrintSize").ToString
                    End If
                    If Not dr4("PrintParam") Is DBNull.Value Then
                        sParam = dr4("PrintParam").ToString
                    End If
                End If
                cn.Close()

                ' Any size other than "58mm", including an empty one, uses the 72mm layout.
                Select Case sPrint
                    Case "58mm"
                        kotreport = InvoicePrinter2.RestroKot58mmReport
                    Case "72mm"
                        kotreport = InvoicePrinter2.RestroKot72mmReport
                    Case Else
                        kotreport = InvoicePrinter2.RestroKot72mmReport
                End Select
                ' The report object is shared, so sources from the previous ticket or an earlier
                ' print must be cleared before new ones are added.
                kotreport.DataSources.Clear()
                ' "KoTMain" and "KoTParticular" must match the dataset names defined in the
                ' report, or rendering fails.
                kotreport.DataSources.Add(New ReportDataSource("KoTMain", InvoicePrinter2._kotMainTable))
                kotreport.DataSources.Add(New ReportDataSource("KoTParticular", InvoicePrinter2._kotParticularTable))

                Dim paramitem As New ReportParameter("ItemFontName", Defaults.FontFamily)
                Dim details As ReportParameter() = {paramitem}
                kotreport.SetParameters(details)

                ' The report is rendered to PDF bytes and then printed through a PDF viewer
                ' control held in memory, never shown.
                Dim reportData As Byte() = kotreport.Render("PDF")
                Dim stream As New MemoryStream(reportData)
                reportData = Nothing
                Dim myPdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
                myPdfViewer.LoadDocument(stream)
                Dim setting As New System.Drawing.Printing.PrinterSettings
                ' The kitchen's own printer wins; otherwise the dashboard's KoT printer is used.
                ' If neither is set, the method warns and exits, and any remaining tickets are not
                ' printed.
                If sPrnName = String.Empty Then
                    If My.Forms.DashboardForm.KotPrinter = String.Empty Then
                        MessageBox.Show("Oops!! It seems that you are yet to configure printer for KoT.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        myPdfViewer.Dispose()
                        stream.Dispose()
                        Exit Sub
                    Else
                        setting.PrinterName = My.Forms.DashboardForm.KotPrinter
                    End If
                Else
                    setting.PrinterName = sPrnName
                End If

                Dim settings = New DevExpress.Pdf.PdfPrinterSettings(setting)
                settings.PageOrientation = DevExpress.Pdf.PdfPrintPageOrientation.Portrait

                ' "Actual" prints at true size. Anything else, including an empty value, scales to
                ' fit the page.
                Select Case sParam
                    Case "Fit"
                        settings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.Fit
                    Case "Actual"
                        settings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.ActualSize
                    Case Else
                        settings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.Fit
                End Select

                ' On a print failure the user sees troubleshooting steps and the loop ends.
                ' Tickets already saved stay saved and can be reprinted later.
                Try
                    myPdfViewer.ShowPrintStatusDialog = False
                    myPdfViewer.Print(settings)
                    myPdfViewer.Dispose()
                    stream.Dispose()
                Catch ex As Exception
                    MessageBox.Show("Something Wrong Happened While Printing!! Try Again" & System.Environment.NewLine & System.Environment.NewLine & _
                                    "Steps you may take to solve this issue :" & System.Environment.NewLine & _
                                    "1. Check whether printer (driver) is installed or not." & System.Environment.NewLine & _
                                    "2. Check printer configuration in 'General Settings'" & System.Environment.NewLine & _
                                    "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    myPdfViewer.Dispose()
                    stream.Dispose()
                    Exit Sub
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Escape closes the form without saving or printing.
    ''' </summary>
    Private Sub form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
