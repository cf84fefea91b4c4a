' Prints one kitchen order ticket for each row of _kitchenMapTable. For each row, it reads the
' ticket header from KoTRegister, the item lines from KoTParticulars and the printer settings from
' KitchenMaster. It loads these into InvoicePrinter2's shared KoT tables, picks a report layout by
' paper width, renders the report to PDF in memory and prints it through a DevExpress PdfViewer.
' The shared tables are cleared for each ticket, so they only ever hold the ticket being printed.
' A missing printer or a print error ends the whole loop, so the remaining tickets are not
' printed.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Drawing.Font
Imports System.Drawing
Imports System.Data
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf

Partial Public Class BillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each map row must supply "Id", the KoTRegister key, and "KitchenId", the KitchenMaster key.
    ''' An empty table returns immediately without opening any connection.
    ''' </summary>
    Private Sub PrintKitchenKots()
        If Not _kitchenMapTable.Rows.Count > 0 Then
            Exit Sub
        End If
        For Each kotRow As DataRow In _kitchenMapTable.Rows
            Dim servedBy As String = String.Empty
            Dim additionalNotes As String = String.Empty
            Dim kitchen As String = String.Empty
            Dim kotType As String = String.Empty
            Dim tokenNo As String = String.Empty
            Dim customerName As String = String.Empty
            Dim contactNo As String = String.Empty

            Dim tableNo As String = String.Empty
            Dim kotNo As String = String.Empty
            ' The shared _connection opened here serves both the register read and the
            ' KitchenMaster read, and is closed only after the second one.
            _connection.Open()
            Dim crs As String = "Select * from KoTRegister where Id = @Id"
            Dim adp As New SqlCeCommand(crs, _connection)
            adp.Parameters.AddWithValue("Id", kotRow("Id").ToString)
            Dim dr As SqlCeDataReader = adp.ExecuteReader
            ' If no register row matches, every header field stays an empty string and the ticket
            ' still prints with a blank header.
            If dr.Read Then
                If Not dr("KoTNo") Is DBNull.Value Then
                    kotNo = dr("KoTNo").ToString
                End If
                If Not dr("TableNo") Is DBNull.Value Then
                    tableNo = dr("TableNo").ToString
                End If
                If Not dr("ServedBy") Is DBNull.Value Then
                    servedBy = dr("ServedBy").ToString
                End If
                If Not dr("AdditionalNotes") Is DBNull.Value Then
                    additionalNotes = dr("AdditionalNotes").ToString
                End If
                If Not dr("KoTType") Is DBNull.Value Then
                    kotType = dr("KoTType").ToString
                End If
                If Not dr("Kitchen") Is DBNull.Value Then
                    kitchen = dr("Kitchen").ToString
                End If
                If Not dr("TokenNo") Is DBNull.Value Then
                    tokenNo = dr("TokenNo").ToString
                End If
                If Not dr("CustomerName") Is DBNull.Value Then
                    customerName = dr("CustomerName").ToString
                End If
                If Not dr("ContactNo") Is DBNull.Value Then
                    contactNo = dr("ContactNo").ToString
                End If
            End If
            dr.Close()
            ' Clearing first leaves exactly one header row, with "1" as its first column. The
            ' printed date is today's long date, not a value from the register.
            InvoicePrinter2._kotMainTable.Clear()
            InvoicePrinter2._kotMainTable.Rows.Add(New Object() {"1", kitchen, kotNo, tokenNo, customerName, contactNo, tableNo, servedBy, Now.ToLongDateString, kotType, additionalNotes})
            Dim crs1 As String = "SELECT * from KoTParticulars where KoTId = @Id Order By Id ASC"
            Dim dtt As New DataTable
            ' Item lines are read over a separate connection built from _connectionString, because
            ' _connection is still open at this point.
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(crs1, cn)
                    cmd.Parameters.AddWithValue("@Id", kotRow("Id").ToString)
                    Using adp1 As New SqlCeDataAdapter(cmd)
                        adp1.Fill(dtt)
                    End Using
                End Using
            End Using
            InvoicePrinter2._kotParticularTable.Clear()
            ' Lines are numbered in KoTParticulars Id order regardless of their stored Ids. For
            ' example, item rows with Ids 40, 41 and 57 print as serials 1, 2 and 3.
            Dim serialNo As Integer = 1
            For Each itemRow As DataRow In dtt.Rows
                InvoicePrinter2._kotParticularTable.Rows.Add(New Object() {serialNo, itemRow("ItemName").ToString, itemRow("Qty").ToString})
                serialNo += 1
            Next

            Dim printParam As String = String.Empty
            Dim printerName As String = String.Empty
            Dim printSize As String = String.Empty

            ' The Deleted = 0 filter means a deleted or unknown kitchen leaves the printer, size
            ' and param empty. That falls back to the 72mm layout, Fit scaling and the dashboard's
            ' printer.
            Dim crx As String = "Select * from KitchenMaster where Id = @Id and Deleted = 0"
            Dim adpx As New SqlCeCommand(crx, _connection)
            adpx.Parameters.AddWithValue("Id", kotRow("KitchenId").ToString)
            Dim drx As SqlCeDataReader = adpx.ExecuteReader
            If drx.Read Then
                If Not drx("KoTPrinter") Is DBNull.Value Then
                    printerName = drx("KotPrinter").ToString
                End If
                If Not drx("KoTPrintSize") Is DBNull.Value Then
                    printSize = drx("KotPrintSize").ToString
                End If
                If Not drx("PrintParam") Is DBNull.Value Then
                    printParam = drx("PrintParam").ToString
                End If
            End If
            _connection.Close()
            ' Any size other than "58mm" selects the 72mm layout, including an empty value.
            If printSize = "58mm" Then
                _billReport = InvoicePrinter2.RestroKot58mmReport
            ElseIf printSize = "72mm" Then
                _billReport = InvoicePrinter2.RestroKot72mmReport
            Else
                Me._billReport = InvoicePrinter2.RestroKot72mmReport
            End If
            _billReport.DataSources.Clear()
            _billReport.DataSources.Add(New ReportDataSource("KoTMain", InvoicePrinter2._kotMainTable))
            _billReport.DataSources.Add(New ReportDataSource("KoTParticular", InvoicePrinter2._kotParticularTable))
            ' The report's only parameter is the item font name taken from Defaults.FontFamily.
            Dim fontParameter As ReportParameter = New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim parameters(0 To 0) As ReportParameter
            parameters(0) = fontParameter
            _billReport.SetParameters(parameters)

            ' The report is rendered to PDF in memory so the viewer can print it with the chosen
            ' printer settings; no file is written.
            Dim bytes As Byte() = _billReport.Render("PDF")
            Dim st As New MemoryStream(bytes)
            bytes = Nothing
            Dim pdfv As New PdfViewer
            pdfv.LoadDocument(st)
            Dim printerSettings As New PrinterSettings
            ' The kitchen's own printer takes precedence, then the dashboard's KotPrinter. If both
            ' are empty, a message is shown and Exit Sub abandons this ticket and all remaining
            ' ones.
            If printerName = String.Empty Then
                If My.Forms.DashboardForm.KotPrinter = String.Empty Then
                    MessageBox.Show("Oops!! It seems that you are yet to configure printer for KoT.", "Error", MessageBoxButtons.OK, MessageBoxIcon.[Error])
                    pdfv.Dispose()
                    st.Dispose()
                    Exit Sub
                Else
                    printerSettings.PrinterName = My.Forms.DashboardForm.KotPrinter
                End If
            Else
                printerSettings.PrinterName = printerName
            End If
            Dim pdfset As New PdfPrinterSettings(printerSettings)
            pdfset.PageOrientation = PdfPrintPageOrientation.Portrait
            ' Only "Actual" prints at actual size. "Fit", an empty value or any other value scales
            ' the page to fit.
            If printParam = "Fit" Then
                pdfset.ScaleMode = PdfPrintScaleMode.Fit
            ElseIf printParam = "Actual" Then
                pdfset.ScaleMode = PdfPrintScaleMode.ActualSize
            Else
                pdfset.ScaleMode = PdfPrintScaleMode.Fit
            End If
            Try
                ' Hiding the status dialog lets each ticket print without any on-screen prompt.
                pdfv.ShowPrintStatusDialog = False
                pdfv.Print(pdfset)
            Catch ex As Exception
                MessageBox.Show("Something Wrong Happened While Printing!! Try Again" + System.Environment.NewLine + System.Environment.NewLine + "Steps you may take to solve this issue :" + System.Environment.NewLine + "1. Check whether printer (driver) is installed or not." + System.Environment.NewLine + "2. Check printer configuration in 'General Settings'" + System.Environment.NewLine + "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A print failure also ends the whole method, so later kitchens get no ticket. The
                ' Finally block still disposes the viewer and the stream before the method exits.
                Exit Sub
            Finally
                pdfv.Dispose()
                st.Dispose()
            End Try
        Next
    End Sub
End Class
