' Prints one kitchen order ticket for each row of _kitchenIdTable and sends it to the printer set
' for that row's kitchen. For each row it reads the ticket header from KoTRegister, the item lines
' from KoTParticulars and the printer settings from KitchenMaster. It loads these into the shared
' tables on InvoicePrinter2 and binds them to a report chosen by paper width. The report is
' rendered to PDF and printed through a DevExpress PdfViewer with no print status dialog. The
' shared _connection stays open from the header query through the kitchen query, while the item
' lines use a separate connection built from _connectionString.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' A missing printer or a failed print returns from the method, so kitchens later in
    ''' _kitchenIdTable get no ticket in that call.
    ''' </summary>
    Private Sub PrintKitchenOrder()
        If _kitchenIdTable.Rows.Count > 0 Then
            Dim KotPrinter As String = String.Empty
            Dim KotPrintSize As String = String.Empty
            Dim PrintParam As String = String.Empty
            Dim KoTNo As String = String.Empty
            Dim Room As String = String.Empty
            Dim ServerName As String = String.Empty
            Dim Instructions As String = String.Empty
            Dim BillType As String = String.Empty
            Dim Kitchen As String = String.Empty
            Dim TokenNo As String = String.Empty
            Dim CustomerName As String = String.Empty
            Dim ContactNo As String = String.Empty

            ' Each row must carry Id, the KoTRegister and KoTParticulars key, and KitchenId, the
            ' KitchenMaster key.
            For Each kitchenRow As DataRow In _kitchenIdTable.Rows

                ' Reset on every pass so that a missing KoTRegister row or a DBNull column prints
                ' blank instead of the previous kitchen's value.
                KotPrinter = String.Empty
                KotPrintSize = String.Empty
                PrintParam = String.Empty
                KoTNo = String.Empty
                Room = String.Empty
                ServerName = String.Empty
                Instructions = String.Empty
                BillType = String.Empty
                Kitchen = String.Empty
                TokenNo = String.Empty
                CustomerName = String.Empty
                ContactNo = String.Empty

                ' Stays open until after the KitchenMaster lookup below, and both commands in
                ' between share it.
                _connection.Open()
                Dim Sql As String = "Select * from KoTRegister where Id = @Id"
                Dim KoTCmd As New SqlCeCommand(Sql, _connection)
                KoTCmd.Parameters.AddWithValue("Id", kitchenRow("Id").ToString)
                Dim KoTRdr As SqlCeDataReader = KoTCmd.ExecuteReader
                ' Only the first matching row is read. If there is none, the header fields stay
                ' empty and a ticket is still printed.
                If KoTRdr.Read Then
                    If KoTRdr("KoTNo") IsNot DBNull.Value Then
                        KoTNo = KoTRdr("KoTNo").ToString
                    End If

                    If KoTRdr("TableNo") IsNot DBNull.Value Then
                        Room = KoTRdr("TableNo").ToString
                    End If

                    If KoTRdr("ServedBy") IsNot DBNull.Value Then
                        ServerName = KoTRdr("ServedBy").ToString
                    End If

                    If KoTRdr("AdditionalNotes") IsNot DBNull.Value Then
                        Instructions = KoTRdr("AdditionalNotes").ToString
                    End If

                    If KoTRdr("KoTType") IsNot DBNull.Value Then
                        BillType = KoTRdr("KoTType").ToString
                    End If

                    If KoTRdr("Kitchen") IsNot DBNull.Value Then
                        Kitchen = KoTRdr("Kitchen").ToString
                    End If

                    If KoTRdr("TokenNo") IsNot DBNull.Value Then
                        TokenNo = KoTRdr("TokenNo").ToString
                    End If

                    If KoTRdr("CustomerName") IsNot DBNull.Value Then
                        CustomerName = KoTRdr("CustomerName").ToString
                    End If

                    If KoTRdr("ContactNo") IsNot DBNull.Value Then
                        ContactNo = KoTRdr("ContactNo").ToString
                    End If

                End If
                ' Closed before KoTRdr is reassigned to the KitchenMaster reader on the same
                ' connection.
                KoTRdr.Close()

                ' Cleared so that the header table holds exactly one row per ticket, because the
                ' table is shared across loop passes.
                InvoicePrinter2._kotMainTable.Clear()
                Dim KoT As DataRowCollection = InvoicePrinter2._kotMainTable.Rows
                ' Values are added by position, so their order must follow the column order of
                ' _kotMainTable. The date is the time of printing, not a stored value.
                KoT.Add(New Object() {"1", Kitchen, KoTNo, TokenNo, CustomerName, ContactNo, Room, ServerName, Now.ToLongDateString, BillType, Instructions})

                Sql = "SELECT * from KoTParticulars where KoTId = @Id Order By Id ASC"
                Dim PObj As New DataTable
                ' Item lines use their own connection, which the adapter opens and closes during
                ' Fill, so _connection is left as it was for the kitchen query.
                Using KoTConn As New SqlCeConnection(_connectionString)
                    Using Pcmd As SqlCeCommand = New SqlCeCommand(Sql, KoTConn)
                        Pcmd.Parameters.AddWithValue("@Id", kitchenRow("Id").ToString)

                        Using pp As New SqlCeDataAdapter(Pcmd)
                            pp.Fill(PObj)
                        End Using
                    End Using
                End Using

                InvoicePrinter2._kotParticularTable.Clear()
                ' Lines are numbered in KoTParticulars Id order. For example, three item rows
                ' print as 1, 2 and 3.
                Dim SNo As Integer = 1
                For Each row As DataRow In PObj.Rows
                    Dim Child As DataRow = row
                    Dim Items As DataRowCollection = InvoicePrinter2._kotParticularTable.Rows
                    Items.Add(New Object() {SNo, Child("ItemName").ToString, Child("Qty").ToString})
                    SNo = SNo + 1
                Next

                ' A deleted or unknown kitchen matches nothing, so the printer, size and scale
                ' settings stay empty and the fallbacks below apply.
                Sql = "Select * from KitchenMaster where Id = @Id and Deleted = 0"
                Dim CmdPT As New SqlCeCommand(Sql, _connection)
                CmdPT.Parameters.AddWithValue("Id", kitchenRow("KitchenId").ToString)
                KoTRdr = CmdPT.ExecuteReader
                If KoTRdr.Read Then
                    If KoTRdr("KoTPrinter") IsNot DBNull.Value Then
                        KotPrinter = KoTRdr("KotPrinter").ToString
                    End If
                    If KoTRdr("KoTPrintSize") IsNot DBNull.Value Then
                        KotPrintSize = KoTRdr("KotPrintSize").ToString
                    End If
                    If KoTRdr("PrintParam") IsNot DBNull.Value Then
                        PrintParam = KoTRdr("PrintParam").ToString
                    End If
                End If
                _connection.Close()

                ' Any value other than "58mm", including an empty one, uses the 72mm layout.
                Select Case KotPrintSize
                    Case "58mm"
                        _billReport = InvoicePrinter2.RestroKot58mmReport
                    Case "72mm"
                        _billReport = InvoicePrinter2.RestroKot72mmReport
                    Case Else
                        _billReport = InvoicePrinter2.RestroKot72mmReport
                End Select

                ' The report objects are shared, so the previous ticket's sources are removed
                ' first. The source names must match the dataset names in the report definition.
                _billReport.DataSources.Clear()
                _billReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("KoTMain", InvoicePrinter2._kotMainTable))
                _billReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("KoTParticular", InvoicePrinter2._kotParticularTable))
                Dim parfont As New Microsoft.Reporting.WinForms.ReportParameter("ItemFontName", Defaults.FontFamily)
                Dim KoTParams(0) As Microsoft.Reporting.WinForms.ReportParameter
                KoTParams(0) = parfont
                Me._billReport.SetParameters(KoTParams)

                ' Renders the report to PDF bytes, which the memory stream wraps so the viewer can
                ' load them.
                Dim bytes As Byte() = _billReport.Render("PDF")

                Dim pdfstrem As New System.IO.MemoryStream(bytes)
                bytes = Nothing

                Dim pdfview As New DevExpress.XtraPdfViewer.PdfViewer()
                pdfview.LoadDocument(pdfstrem)

                Dim prntsetting As New Drawing.Printing.PrinterSettings()

                ' The kitchen's own printer comes first and the dashboard POS printer is the
                ' fallback. If both are empty, the user is warned and the method returns, which
                ' ends the loop.
                If (KotPrinter = String.Empty) Then
                    If My.Forms.DashboardForm.PosPrinterName = String.Empty Then
                        MessageBox.Show("Oops!! It seems that you are yet to configure printer for KoT.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        pdfview.Dispose()
                        pdfstrem.Dispose()
                        Return
                    Else
                        prntsetting.PrinterName = My.Forms.DashboardForm.PosPrinterName
                    End If
                Else
                    prntsetting.PrinterName = KotPrinter

                End If

                Dim PrintSettings As New DevExpress.Pdf.PdfPrinterSettings(prntsetting)
                PrintSettings.PageOrientation = DevExpress.Pdf.PdfPrintPageOrientation.Portrait
                ' Only "Actual" prints at actual size. "Fit", an empty value or any other value
                ' fits the page to the printable area.
                Select Case PrintParam
                    Case "Fit"
                        PrintSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.FitToPrintableArea
                    Case "Actual"
                        PrintSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.ActualSize
                    Case Else
                        PrintSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.FitToPrintableArea
                End Select

                Try
                    ' Turning off the status dialog lets each ticket print with no user
                    ' interaction.
                    pdfview.ShowPrintStatusDialog = False
                    pdfview.Print(PrintSettings)
                Catch ex As Exception
                    MessageBox.Show("Something Wrong Happened While Printing!! Try Again" & Environment.NewLine & Environment.NewLine &
                                "Steps you may take to solve this issue :" & Environment.NewLine &
                                "1. Check whether printer (driver) is installed or not." & Environment.NewLine &
                                 "2. Check printer configuration in 'General Settings'" & Environment.NewLine &
                                  "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Returning here ends the loop, so the remaining kitchens are not printed. The
                    ' Finally block still disposes the viewer and the stream.
                    Return
                Finally
                    pdfview.Dispose()
                    pdfstrem.Dispose()
                End Try
            Next
        End If
    End Sub

End Class
