' Builds one printable document per form instance by querying SQL Server Compact tables, shaping
' the results into DataTables and rendering an embedded RDLC report to PDF through a LocalReport.
' Load picks a single renderer from _documentType. That renderer writes the PDF bytes into a
' freshly emptied folder under the temp directory, loads the file into the DevExpress PDF viewer
' and enables the Print, Export and Email buttons. The bytes, file name and path from that render
' stay in form fields, so printing, exporting and emailing all act on it. Printing goes through
' the viewer, exporting writes the in-memory bytes to a chosen path, and emailing hands the temp
' folder and file name to SendEmailForm.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Globalization
Imports System.Math
Imports System.IO

Public Class PrintPreviewForm
    ''' <summary>
    ''' Read once per form; the renderers that open their own connections reuse this string.
    ''' </summary>
    Dim connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection opened and closed inside billofmaterials, assembleditem, salaryslip and
    ''' loanschedule; Load runs only one of them per form.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstr)
    ''' <summary>
    ''' Read in Load to pick the renderer; a value not listed there closes the form.
    ''' </summary>
    Friend _documentType As String = String.Empty
    ''' <summary>
    ''' Key of the record to print: the BoM, assembly, salary and loan renderers match it against Id
    ''' or a parent-id column, and paymentreceipt passes it as the client account to
    ''' GetAccountBalance.
    ''' </summary>
    Friend _recordId As String = String.Empty
    ''' <summary>
    ''' One report engine for the form's lifetime; the renderer run from Load sets its data sources,
    ''' definition and parameters, and FormClosing disposes it.
    ''' </summary>
    Dim reportobj As New LocalReport
    ''' <summary>
    ''' Company header data, bound as DataSet1 by the BoM, assembly, salary and loan reports.
    ''' </summary>
    Dim recdt As New DataTable
    ''' <summary>
    ''' Full path of the rendered temp PDF; it stays empty until a renderer reaches its assignment,
    ''' and EmailReport does nothing while it is empty.
    ''' </summary>
    Dim filepath As String = String.Empty
    ''' <summary>
    ''' Bare file name of the last render, offered as the default export name and passed as the
    ''' email attachment name.
    ''' </summary>
    Dim filename As String = String.Empty
    ''' <summary>
    ''' PDF bytes from the last Render call; ExportReport writes these instead of rereading the temp
    ''' file.
    ''' </summary>
    Dim pdfbyte() As Byte = Nothing

    ''' <summary>
    ''' The viewer and printer list are set up before the renderer runs, so the document can be
    ''' printed as soon as it loads.
    ''' </summary>
    Private Sub frmprintgeneral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the executable's own icon for the window.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'initialize pdf print zoom settings
        PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.Custom
        ' 85 is the zoom that trackbar position 5 maps to in TrackBarZoom_Scroll.
        PdfViewer.ZoomFactor = 85

        'Load record Printers
        recordprinters()

        ' The strings are compared exactly as written, so a caller must pass one of these labels
        ' verbatim.
        Select Case _documentType
            Case "Bill of Materials"
                Me.Text = "Bill of Material - Print / Export / Email"
                billofmaterials()
            Case "Assembled Item"
                Me.Text = "Assembled Item - Print / Export / Email"
                assembleditem()
            Case "Salary Slip"
                Me.Text = "Salary Slip - Print / Export / Email"
                salaryslip()
            Case "Payment Receipt"
                Me.Text = "Payment Receipt - Print / Export / Email"
                paymentreceipt()
            Case "Expense Voucher"
                Me.Text = "Expense Voucher - Print / Export / Email"
                expensevoucher()
            Case "Supplier Payment Voucher"
                Me.Text = "Supplier Voucher - Print / Export / Email"
                suppliervoucher()
            Case "Staff Payment Voucher"
                Me.Text = "Staff Voucher - Print / Export / Email"
                staffvoucher()
            Case "Loan Schedule"
                Me.Text = "Loan Schedule - Print / Export / Email"
                loanschedule()
            ' Unknown or empty document types close the form without rendering anything.
            Case Else
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Binds the printer list from BillingData.PrinterTable and preselects the dashboard's invoice
    ''' printer; when BillingData is not ready, printers are loaded first so the table exists before
    ''' it is bound.
    ''' </summary>
    Private Sub recordprinters()
        'Printing
        If BillingData.IsReady = True Then
            With PrinterComboBox
                ' ValueMember and DisplayMember are set before DataSource so the binding uses the
                ' Printers column at once; SelectedValue in Printreport returns that column's
                ' text.
                .ValueMember = "Printers"
                .DisplayMember = "Printers"
                .DataSource = BillingData.PrinterTable
            End With

            ' A blank saved printer name falls back to the first listed printer, and an empty list
            ' leaves nothing selected.
            If DashboardForm.InvoicePrinterName = String.Empty Then
                ' With no default printer, the first entry is chosen, when there is one.
                If PrinterComboBox.Items.Count > 0 Then PrinterComboBox.SelectedIndex = 0
            Else
                ' Selects the row whose Printers value equals the saved name.
                PrinterComboBox.SelectedValue = DashboardForm.InvoicePrinterName
            End If
        Else
            ' Fills BillingData.PrinterTable before binding; the rest of this branch repeats the
            ' ready branch.
            BillingData.LoadPrinters()

            With PrinterComboBox
                .ValueMember = "Printers"
                .DisplayMember = "Printers"
                .DataSource = BillingData.PrinterTable
            End With

            If DashboardForm.InvoicePrinterName = String.Empty Then
                If PrinterComboBox.Items.Count > 0 Then PrinterComboBox.SelectedIndex = 0
            Else
                PrinterComboBox.SelectedValue = DashboardForm.InvoicePrinterName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Positions 0 to 9 map to zoom 60 to 105 in steps of 5, and position 10 maps to 115; for
    ''' example, position 8 gives 100. Any other value leaves the zoom unchanged.
    ''' </summary>
    Private Sub TrackBarZoom_Scroll(sender As Object, e As EventArgs) Handles ZoomTrackBar.Scroll
        Select Case ZoomTrackBar.Value
            Case 0
                PdfViewer.ZoomFactor = 60
            Case 1
                PdfViewer.ZoomFactor = 65
            Case 2
                PdfViewer.ZoomFactor = 70
            Case 3
                PdfViewer.ZoomFactor = 75
            Case 4
                PdfViewer.ZoomFactor = 80
            Case 5
                PdfViewer.ZoomFactor = 85
            Case 6
                PdfViewer.ZoomFactor = 90
            Case 7
                PdfViewer.ZoomFactor = 95
            Case 8
                PdfViewer.ZoomFactor = 100
            Case 9
                PdfViewer.ZoomFactor = 105
            Case 10
                PdfViewer.ZoomFactor = 115
        End Select
    End Sub

    ''' <summary>
    ''' Drops the PDF bytes and disposes the report engine and the viewer with its loaded document.
    ''' </summary>
    Private Sub frmprintemailexport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        pdfbyte = Nothing
        reportobj.Dispose()
        PdfViewer.Dispose()
    End Sub

    ''' <summary>
    ''' Clearing every item link leaves the viewer's right-click menu empty.
    ''' </summary>
    Private Sub PdfViewer1_PopupMenuShowing(sender As Object, e As DevExpress.XtraPdfViewer.PdfPopupMenuShowingEventArgs) Handles PdfViewer.PopupMenuShowing
        e.ItemLinks.Clear()
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        Printreport()
    End Sub

    ''' <summary>
    ''' Prints the document loaded in the viewer, not pdfbyte, to the printer chosen in the combo
    ''' box, always in portrait.
    ''' </summary>
    Private Sub Printreport()
        'Printing
        Dim printer_settings As New System.Drawing.Printing.PrinterSettings()
        ' SelectedValue holds the Printers column text bound in recordprinters.
        printer_settings.PrinterName = PrinterComboBox.SelectedValue
        Dim printer As New DevExpress.Pdf.PdfPrinterSettings(printer_settings)

        ' The copy count comes from the up-down control, converted to a Short.
        printer.Settings.Copies = Convert.ToInt16(CopiesUpDown.Value)
        printer.PageOrientation = DevExpress.Pdf.PdfPrintPageOrientation.Portrait
        ' An empty dashboard scale prints at actual size. Otherwise Val reads the leading number,
        ' so "90" and "90%" both give 90, and text with no leading digits gives 0.
        If DashboardForm.PrintScale = String.Empty Then
            printer.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.ActualSize
        Else
            printer.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.CustomScale
            printer.Scale = Val(DashboardForm.PrintScale)
        End If

        PdfViewer.Print(printer)
    End Sub

    Private Sub btnexport_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        ExportReport()
    End Sub

    ''' <summary>
    ''' Writes pdfbyte to the chosen path. If no render finished, pdfbyte is Nothing and reading its
    ''' Length throws, which lands in the Catch and shows the error box.
    ''' </summary>
    Private Sub ExportReport()
        Try
            Dim exp As New SaveFileDialog()
            ' Default name is the last render's file name, which is empty before any render.
            exp.FileName = filename
            exp.Filter = "PDF (*.pdf)|*.pdf|All files (*.*)|*.*"
            exp.FilterIndex = 1

            If exp.ShowDialog() = DialogResult.OK Then

                ' FileMode.Create overwrites an existing file at the chosen path.
                Using stream As New FileStream(exp.FileName, FileMode.Create)
                    stream.Write(pdfbyte, 0, pdfbyte.Length)
                End Using

                MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        EmailReport()
    End Sub

    ''' <summary>
    ''' Checks the two dashboard flags in order, availability before activation, and stops with a
    ''' message at the first one that is False.
    ''' </summary>
    Private Sub EmailReport()
        If DashboardForm.EmailFeatureAvailable = False Then
            MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf DashboardForm.EmailFeatureActive = False Then
            MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Runs only when SendEmailForm is not already showing and a render has set filepath.
        If SendEmailForm.Visible = False AndAlso filepath <> String.Empty Then
            Dim attachmentfilepath As String = String.Empty
            ' This is the folder every renderer writes to. Each render empties it first, so after
            ' a render it holds just that document.
            attachmentfilepath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            ' Folder and file name go in as separate arguments; the remaining arguments are passed
            ' empty.
            SendEmailForm.ShowForRecipient(String.Empty, String.Empty, attachmentfilepath, filename, String.Empty, String.Empty, String.Empty)
            ' Shown modally with this form as owner.
            SendEmailForm.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; Ctrl+P prints, Ctrl+X exports and Ctrl+E emails. Modifiers must
    ''' equal Keys.Control exactly, so Ctrl+Shift or Ctrl+Alt combinations match none of these.
    ''' </summary>
    Private Sub frmprintemailexport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()

            e.Handled = True
        End If

        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            Printreport()

            e.Handled = True
        ElseIf e.KeyCode = Keys.X AndAlso e.Modifiers = Keys.Control Then
            ExportReport()

            e.Handled = True
        ElseIf e.KeyCode = Keys.E AndAlso e.Modifiers = Keys.Control Then
            EmailReport()

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the Bill of Materials PDF from one BoMRegister header row, its BoMParticulars lines
    ''' and the shared header data, then renders, saves and shows it.
    ''' </summary>
    Private Sub billofmaterials()
        'Record Details
        conn.Open()

        Dim Query As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        Dim bm_bomno As String = String.Empty
        Dim bm_itemname As String = String.Empty
        Dim bm_status As String = String.Empty
        Dim bm_remarks As String = String.Empty

        Query = "Select * from BoMRegister where Id = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", _recordId)
        reader = cmd.ExecuteReader()

        ' When no row matches _recordId, all four values stay empty and the report still renders
        ' with blank header fields.
        If reader.Read Then
            If reader("BoMNo") IsNot DBNull.Value Then
                bm_bomno = reader("BoMNo").ToString()
            End If

            If reader("ItemName") IsNot DBNull.Value Then
                bm_itemname = reader("ItemName").ToString()
            End If

            If reader("Status") IsNot DBNull.Value Then
                bm_status = reader("Status").ToString()
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                bm_remarks = reader("Remarks").ToString()
            End If
        End If

        reader.Close()


        Dim DT_form As New DataTable
        DT_form.Columns.Add("AssembledItem", GetType(String))
        DT_form.Columns.Add("isActive", GetType(String))
        DT_form.Columns.Add("Remarks", GetType(String))
        DT_form.Columns.Add("TotalCost", GetType(String))
        DT_form.Columns.Add("BoMNo", GetType(String))

        ' Stored status becomes the report's Yes/No column; anything other than exactly "ACTIVE",
        ' including an empty status, prints as NO.
        If bm_status = "ACTIVE" Then
            bm_status = "YES"
        Else
            bm_status = "NO"
        End If

        ' Values follow the Columns.Add order above; TotalCost is passed empty.
        DT_form.Rows.Add(bm_itemname, bm_status, bm_remarks, "", bm_bomno)

        'Particulars Details
        Dim DT_bom As New DataTable
        ' SNo is Integer and the money columns are Decimal, so the report receives numbers for
        ' them, while Qty stays text.
        DT_bom.Columns.Add("SNo", GetType(Integer))
        DT_bom.Columns.Add("ItemName", GetType(String))
        DT_bom.Columns.Add("Unit", GetType(String))
        DT_bom.Columns.Add("Qty", GetType(String))
        DT_bom.Columns.Add("UnitCost", GetType(Decimal))
        DT_bom.Columns.Add("Amount", GetType(Decimal))

        Dim DT_bompart As New DataTable
        ' Only rows with Deleted = 0 print, in Id order, so serial numbers follow entry order.
        Query = "SELECT * from BoMParticulars where BoMTranId = @Id and Deleted = 0 Order By Id ASC"

        Using Conn2 As New SqlCeConnection(connstr)
            Using Command2 As New SqlCeCommand(Query, Conn2)
                Command2.Parameters.AddWithValue("@Id", _recordId)

                Using adp As New SqlCeDataAdapter(Command2)
                    adp.Fill(DT_bompart)
                End Using
            End Using
        End Using
        conn.Close()

        Dim sno As Integer = 1
        Dim itemname As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim unitrate As String = String.Empty
        Dim amount As String = String.Empty

        ' Each particulars row becomes one report line, numbered from 1; three rows give SNo 1, 2
        ' and 3. SalePrice and Amount are read as text and turned back into Decimal with CDec.
        For Each drrow As DataRow In DT_bompart.Rows
            itemname = String.Empty
            unit = String.Empty
            qty = String.Empty
            unitrate = String.Empty
            amount = String.Empty

            itemname = drrow("ItemName").ToString()
            unit = drrow("Unit").ToString()
            qty = drrow("Qty").ToString()
            unitrate = drrow("SalePrice").ToString()
            amount = drrow("Amount").ToString()

            DT_bom.Rows.Add(sno, itemname, unit, qty, CDec(unitrate), CDec(amount))

            sno = sno + 1
        Next

        ' Header data for DataSet1, requested with an empty argument.
        recdt = BillingData.GetHeaderPrintData("")

        ' Wait cursor covers only rendering and file work; the queries above have already run.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' DataSet1 to DataSet3 are the dataset names the embedded report binds to; a name the
            ' report does not expect makes Render fail, which lands in the Catch.
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", recdt))
            reportobj.DataSources.Add(New ReportDataSource("DataSet2", DT_form))
            reportobj.DataSources.Add(New ReportDataSource("DataSet3", DT_bom))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptbillofmaterialprint.rdlc"
            reportobj.DisplayName = "Bill of Material"

            Dim billofmatdir As String = String.Empty
            billofmatdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            ' The temp folder is deleted with its contents and recreated, so each render starts
            ' from an empty folder.
            If Not Directory.Exists(billofmatdir) Then
                Directory.CreateDirectory(billofmatdir)
            Else
                Directory.Delete(billofmatdir, True)
                Directory.CreateDirectory(billofmatdir)
            End If

            ' A BoM number of "B12" gives Bill_of_Material_B12.pdf; an empty number gives
            ' Bill_of_Material_.pdf.
            filename = "Bill_of_Material_" & bm_bomno & ".pdf"
            filepath = billofmatdir & "\" & filename
            ' Render returns the whole PDF in memory. The same bytes are written to disk for the
            ' viewer and email, and kept in pdfbyte for export.
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            ' The viewer reads the file just written, so the file must be closed first, which the
            ' Using block ensures.
            PdfViewer.LoadDocument(filepath)

            ' Buttons are enabled only after a successful render; after a failure they keep their
            ' previous state.
            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Resets the cursor on both paths out of the Try.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as billofmaterials, for one AssembledRegister row and its AssembledParticulars
    ''' lines.
    ''' </summary>
    Private Sub assembleditem()
        'Record Details
        conn.Open()

        Dim Query As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        Dim ai_trandate As String = String.Empty
        Dim ai_bomno As String = String.Empty
        Dim ai_itemname As String = String.Empty
        Dim ai_assembleditem As String = String.Empty
        Dim ai_assembledqty As String = String.Empty

        Query = "Select * from AssembledRegister where Id = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", _recordId)
        reader = cmd.ExecuteReader()

        If reader.Read Then
            If reader("TranDate") IsNot DBNull.Value Then
                ' TranDate goes through CDate and prints as day-month-year separated by dashes.
                ai_trandate = Format(CDate(reader("TranDate")), "dd-MM-yyyy")
            End If

            If reader("BoMNo") IsNot DBNull.Value Then
                ai_bomno = reader("BoMNo").ToString()
            End If

            If reader("ItemName") IsNot DBNull.Value Then
                ai_itemname = reader("ItemName").ToString()
            End If

            If reader("AssembledNo") IsNot DBNull.Value Then
                ai_assembleditem = reader("AssembledNo").ToString()
            End If

            If reader("Qty") IsNot DBNull.Value Then
                ai_assembledqty = reader("Qty").ToString()
            End If
        End If

        reader.Close()

        Dim DT_form As New DataTable
        DT_form.Columns.Add("TranDate", GetType(String))
        DT_form.Columns.Add("AssembledNo", GetType(String))
        DT_form.Columns.Add("BoMNo", GetType(String))
        DT_form.Columns.Add("ItemName", GetType(String))
        DT_form.Columns.Add("Qty", GetType(String))

        ' Values follow the Columns.Add order above, with the assembly number in the AssembledNo
        ' column.
        DT_form.Rows.Add(ai_trandate, ai_assembleditem, ai_bomno, ai_itemname, ai_assembledqty)

        'Particulars Details
        Dim DT_assembled As New DataTable
        DT_assembled.Columns.Add("SNo", GetType(Integer))
        DT_assembled.Columns.Add("ItemName", GetType(String))
        DT_assembled.Columns.Add("Unit", GetType(String))
        DT_assembled.Columns.Add("Qty", GetType(String))
        DT_assembled.Columns.Add("UnitCost", GetType(Decimal))
        DT_assembled.Columns.Add("Amount", GetType(Decimal))

        Dim DT_assembledpart As New DataTable
        ' Lines are matched on TranId, skip Deleted rows and print in Id order.
        Query = "SELECT * from AssembledParticulars where TranId = @Id and Deleted = 0 Order By Id ASC"

        Using Conn2 As New SqlCeConnection(connstr)
            Using Command2 As New SqlCeCommand(Query, Conn2)
                Command2.Parameters.AddWithValue("@Id", _recordId)

                Using adp As New SqlCeDataAdapter(Command2)
                    adp.Fill(DT_assembledpart)
                End Using
            End Using
        End Using
        conn.Close()

        Dim sno As Integer = 1
        Dim itemname As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim unitrate As String = String.Empty
        Dim amount As String = String.Empty

        ' Numbering and the CDec conversion of SalePrice and Amount work as in billofmaterials.
        For Each drrow As DataRow In DT_assembledpart.Rows
            itemname = String.Empty
            unit = String.Empty
            qty = String.Empty
            unitrate = String.Empty
            amount = String.Empty

            itemname = drrow("ItemName").ToString()
            unit = drrow("Unit").ToString()
            qty = drrow("Qty").ToString()
            unitrate = drrow("SalePrice").ToString()
            amount = drrow("Amount").ToString()

            DT_assembled.Rows.Add(sno, itemname, unit, qty, CDec(unitrate), CDec(amount))

            sno = sno + 1
        Next

        recdt = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The dataset names match those used by billofmaterials, but the data comes from the
            ' assembly tables and goes to a different report.
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", recdt))
            reportobj.DataSources.Add(New ReportDataSource("DataSet2", DT_form))
            reportobj.DataSources.Add(New ReportDataSource("DataSet3", DT_assembled))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptassembleditemprint.rdlc"
            reportobj.DisplayName = "Assembled Item"

            Dim assembleditemdir As String = String.Empty
            assembleditemdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            ' Empties the shared temp folder before writing, as every renderer does.
            If Not Directory.Exists(assembleditemdir) Then
                Directory.CreateDirectory(assembleditemdir)
            Else
                Directory.Delete(assembleditemdir, True)
                Directory.CreateDirectory(assembleditemdir)
            End If

            ' File name is built from AssembledNo, for example Assembled_Item_A7.pdf.
            filename = "Assembled_Item_" & ai_assembleditem & ".pdf"
            filepath = assembleditemdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a salary slip from one StaffSalaryRegister row plus the employee's name, role and
    ''' bank details. It splits the money into income and deduction tables and derives the totals
    ''' printed on the slip.
    ''' </summary>
    Private Sub salaryslip()
        'Month/Year, EmpId, EmpName, Designation, Department, WorkingDays, LeaveAllowed, AbsentDays, PresentDays, 
        'GrossSalary, TotalDeduction, PayableAmount, PayableAmt in Words, Bank Name, Bank A/c No, IFSC
        conn.Open()

        Dim Query As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        Dim sal_yearmonth As String = String.Empty
        Dim sal_empid As String = String.Empty
        Dim sal_empname As String = String.Empty
        Dim sal_designation As String = String.Empty
        Dim sal_department As String = String.Empty
        Dim sal_workingdays As String = String.Empty
        Dim sal_leaveallowed As String = String.Empty
        Dim sal_absentdays As String = String.Empty
        Dim sal_attendancedays As String = String.Empty

        ' Money values start at 0, so a null column or a missing salary row adds nothing to the
        ' totals.
        Dim sal_presssalary As Decimal = 0
        Dim sal_plansalecomm As Decimal = 0
        Dim sal_possalesalecomm As Decimal = 0
        Dim sal_ptpaycomm As Decimal = 0
        Dim sal_advance As Decimal = 0

        Dim sal_absentded As Decimal = 0
        Dim sal_lateded As Decimal = 0
        Dim sal_pfded As Decimal = 0
        Dim sal_esided As Decimal = 0

        Dim sal_allowanceinc As Decimal = 0
        Dim sal_otherinc As Decimal = 0

        Dim sal_otherded As Decimal = 0


        Dim sal_payableamount As Decimal = 0
        Dim sal_payableamountwords As String = String.Empty
        Dim sal_bankname As String = String.Empty
        Dim sal_bankac As String = String.Empty
        Dim sal_ifsc As String = String.Empty

        Query = "Select * from StaffSalaryRegister where Id = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", _recordId)
        reader = cmd.ExecuteReader()

        If reader.Read Then
            If reader("EmpId") IsNot DBNull.Value Then
                sal_empid = reader("EmpId").ToString()
            End If

            If reader("Month") IsNot DBNull.Value Then
                ' Month and Year are joined as "Month, Year"; Year is read only when Month is not
                ' null.
                sal_yearmonth = reader("Month").ToString() & ", " & reader("Year").ToString()
            End If

            If reader("WorkingDays") IsNot DBNull.Value Then
                sal_workingdays = reader("WorkingDays").ToString()
            End If

            If reader("LeaveAllowed") IsNot DBNull.Value Then
                sal_leaveallowed = reader("LeaveAllowed").ToString()
            End If

            If reader("Attendance") IsNot DBNull.Value Then
                sal_attendancedays = reader("Attendance").ToString()
            End If

            ' Absent days are working days minus attendance through Val, so 26 and 24 give "2". A
            ' missing attendance value makes Val return 0, so absent days equal working days. The
            ' numeric result is stored as text.
            sal_absentdays = Val(sal_workingdays) - Val(sal_attendancedays)

            If reader("MonthlySalary") IsNot DBNull.Value Then
                ' Each money column goes through Val and then CDec, so text that does not start
                ' with a number becomes 0 rather than throwing.
                sal_presssalary = CDec(Val(reader("MonthlySalary")))
            End If

            If reader("PlanSalesComm") IsNot DBNull.Value Then
                sal_plansalecomm = CDec(Val(reader("PlanSalesComm")))
            End If

            If reader("PoSSalesComm") IsNot DBNull.Value Then
                sal_possalesalecomm = CDec(Val(reader("PoSSalesComm")))
            End If

            If reader("PTPayComm") IsNot DBNull.Value Then
                sal_ptpaycomm = CDec(Val(reader("PTPayComm")))
            End If

            If reader("SalaryAdvances") IsNot DBNull.Value Then
                sal_advance = CDec(Val(reader("SalaryAdvances")))
            End If

            If reader("AbsentDeductions") IsNot DBNull.Value Then
                sal_absentded = CDec(Val(reader("AbsentDeductions")))
            End If

            If reader("LateComingDeductions") IsNot DBNull.Value Then
                sal_lateded = CDec(Val(reader("LateComingDeductions")))
            End If

            If reader("PFDeductions") IsNot DBNull.Value Then
                sal_pfded = CDec(Val(reader("PFDeductions")))
            End If

            If reader("ESIDeductions") IsNot DBNull.Value Then
                sal_esided = CDec(Val(reader("ESIDeductions")))
            End If

            If reader("AllowanceIncome") IsNot DBNull.Value Then
                sal_allowanceinc = CDec(Val(reader("AllowanceIncome")))
            End If

            If reader("OtherIncome") IsNot DBNull.Value Then
                sal_otherinc = CDec(Val(reader("OtherIncome")))
            End If

            If reader("OtherDeductions") IsNot DBNull.Value Then
                sal_otherded = CDec(Val(reader("OtherDeductions")))
            End If
        End If

        reader.Close()

        ' Employee details are looked up by the EmpId read from the salary row; when that row was
        ' missing, the lookup runs with an empty EmpId.
        Query = "Select EmpName, Designation, Department from EmployeeRegister where EmpId = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", sal_empid)
        reader = cmd.ExecuteReader()

        If reader.Read Then
            If reader("EmpName") IsNot DBNull.Value Then
                sal_empname = reader("EmpName").ToString()
            End If

            If reader("Designation") IsNot DBNull.Value Then
                sal_designation = reader("Designation").ToString()
            End If

            If reader("Department") IsNot DBNull.Value Then
                sal_department = reader("Department").ToString()
            End If
        End If

        reader.Close()

        ' Bank details come from StaffSalaryMaster with the same EmpId; if no row matches, the
        ' three bank fields print blank.
        Query = "Select BankName, BankAccount, IFSC from StaffSalaryMaster where EmpId = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", sal_empid)
        reader = cmd.ExecuteReader()

        If reader.Read Then
            If reader("BankName") IsNot DBNull.Value Then
                sal_bankname = reader("BankName").ToString()
            End If

            If reader("BankAccount") IsNot DBNull.Value Then
                sal_bankac = reader("BankAccount").ToString()
            End If

            If reader("IFSC") IsNot DBNull.Value Then
                sal_ifsc = reader("IFSC").ToString()
            End If
        End If

        reader.Close()

        'Get Income Head Amounts
        Dim sal_tmpbasic As Decimal = (sal_presssalary - sal_lateded - sal_absentded)

        Dim DT_incomehead As New DataTable
        DT_incomehead.Columns.Add("HeadText", GetType(String))
        DT_incomehead.Columns.Add("HeadAmount", GetType(Decimal))


        Dim DT_deductionhead As New DataTable
        DT_deductionhead.Columns.Add("HeadText", GetType(String))
        DT_deductionhead.Columns.Add("HeadAmount", GetType(Decimal))


        ' All four income heads are added even when zero, each rounded to 2 places; Incentives is
        ' the sum of the three commission columns.
        DT_incomehead.Rows.Add("Basic", Round(sal_tmpbasic, 2))
        DT_incomehead.Rows.Add("Incentives", Round(sal_ptpaycomm + sal_possalesalecomm + sal_plansalecomm, 2))
        DT_incomehead.Rows.Add("Allowances", Round(sal_allowanceinc, 2))
        DT_incomehead.Rows.Add("Others", Round(sal_otherinc, 2))

        ' Advance and Others always appear as deduction heads; PF and ESI rows appear only when
        ' their amount is above zero.
        DT_deductionhead.Rows.Add("Advance", Round(sal_advance, 2))

        If sal_pfded > 0 Then
            DT_deductionhead.Rows.Add("PF Deduction", Round(sal_pfded, 2))
        End If

        If sal_esided > 0 Then
            DT_deductionhead.Rows.Add("ESI Deduction", Round(sal_esided, 2))
        End If

        DT_deductionhead.Rows.Add("Others", Round(sal_otherded, 2))

        ' With basic 18500, commissions 1500, allowance 1000 and other income 0, sal_payableamount
        ' is 21000. Deductions of 2000 advance, 0 PF, 0 ESI and 500 other give 2500.
        ' sal_grosssalary is then 21000 - 2500 = 18500, and that figure is the one spelled out in
        ' words.
        sal_payableamount = (sal_tmpbasic + sal_ptpaycomm + sal_possalesalecomm + sal_plansalecomm + sal_allowanceinc + sal_otherinc)
        Dim sal_totaldeduction As Decimal = (sal_advance + sal_pfded + sal_esided + sal_otherded)
        Dim sal_grosssalary As Decimal = sal_payableamount - sal_totaldeduction
        sal_payableamountwords = AppUtilities.ConvertAmountToWords(sal_grosssalary)

        Dim DT_form As New DataTable
        DT_form.Columns.Add("Month", GetType(String))
        DT_form.Columns.Add("EmpId", GetType(String))
        DT_form.Columns.Add("EmpName", GetType(String))
        DT_form.Columns.Add("Designation", GetType(String))
        DT_form.Columns.Add("Department", GetType(String))
        DT_form.Columns.Add("WorkingDays", GetType(String))
        DT_form.Columns.Add("LeaveAllowed", GetType(String))
        DT_form.Columns.Add("AbsentDays", GetType(String))
        DT_form.Columns.Add("PresentDays", GetType(String))
        DT_form.Columns.Add("GrossSalary", GetType(Decimal))
        DT_form.Columns.Add("TotalDeductions", GetType(Decimal))
        DT_form.Columns.Add("PayableAmt", GetType(Decimal))
        DT_form.Columns.Add("PayableAmtWords", GetType(String))
        DT_form.Columns.Add("BankName", GetType(String))
        DT_form.Columns.Add("BankAc", GetType(String))
        DT_form.Columns.Add("IFSC", GetType(String))

        ' sal_payableamount fills the GrossSalary column, sal_totaldeduction fills TotalDeductions
        ' and sal_grosssalary fills PayableAmt. With the numbers above, the slip shows 21000, 2500
        ' and 18500.
        DT_form.Rows.Add(sal_yearmonth, sal_empid, sal_empname, sal_designation, sal_department, sal_workingdays, sal_leaveallowed, sal_absentdays, sal_attendancedays, sal_payableamount,
                         sal_totaldeduction, sal_grosssalary, sal_payableamountwords, sal_bankname, sal_bankac, sal_ifsc)

        recdt = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Try
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", recdt))
            ' Besides the shared header, this report binds three named sources: SalarySlip,
            ' SalaryIncome and SalaryDeductions.
            reportobj.DataSources.Add(New ReportDataSource("SalarySlip", DT_form))
            reportobj.DataSources.Add(New ReportDataSource("SalaryIncome", DT_incomehead))
            reportobj.DataSources.Add(New ReportDataSource("SalaryDeductions", DT_deductionhead))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptsalaryslip.rdlc"
            reportobj.DisplayName = "Salary Slip"

            Dim salaryslipdir As String = String.Empty
            salaryslipdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(salaryslipdir) Then
                Directory.CreateDirectory(salaryslipdir)
            Else
                Directory.Delete(salaryslipdir, True)
                Directory.CreateDirectory(salaryslipdir)
            End If

            ' Every slip uses the same file name, so the export dialog suggests Salary_Slip.pdf
            ' whatever the employee.
            filename = "Salary_Slip.pdf"
            filepath = salaryslipdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints whatever rows TmpPaymentReceipt holds when the form loads. The table is read whole
    ''' with no filter, and _recordId is used only to look up the client balance.
    ''' </summary>
    Private Sub paymentreceipt()
        Dim recdt1 As New DataTable

        Dim Query1 As String = "Select * from TmpPaymentReceipt"
        ' This Using declares its own conn, which shadows the form field, so the field connection
        ' is never opened here; the adapter opens and closes the local one.
        Using conn = New SqlCeConnection(connstr)
            Using cmd = New SqlCeCommand(Query1, conn)
                Using adp = New SqlCeDataAdapter(cmd)
                    recdt1 = New DataTable

                    adp.Fill(recdt1)
                End Using
            End Using
        End Using

        Try
            ' DataSet1 here is InvoicePrinter2._logoSignatureTable, not the header data used by
            ' the record-based reports.
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            reportobj.DataSources.Add(New ReportDataSource("Receipt", recdt1))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceipt.rdlc"

            ' Balance of the client account keyed by _recordId; it is formatted below as the
            ' LedgerAc parameter.
            Dim leddgramt As Decimal = BillingData.GetAccountBalance(_recordId, "CLIENT")
            Dim ledgerac As String = String.Empty

            ' Negative balances are labelled Dr, and zero or positive ones Cr. The sign stays in
            ' the text, so -1500 shows as "-1,500.00 Dr". The en-IN culture groups 150000 as
            ' "1,50,000.00".
            If leddgramt < 0 Then
                ledgerac = Defaults.CurrencySymbol & " " & leddgramt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Dr"
            Else
                ledgerac = Defaults.CurrencySymbol & " " & leddgramt.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Cr"
            End If

            ' Report parameters are matched by name, and SetParameters throws for a name the
            ' report does not declare; that exception lands in the Catch.
            Dim IFont As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim LedgerAcParam As New ReportParameter("LedgerAc", ledgerac)
            Dim Signatory As New ReportParameter("Signatory", Defaults.LicenseKey)

            Dim reportPram() As ReportParameter = New ReportParameter() {Signatory, LedgerAcParam, IFont}
            reportobj.SetParameters(reportPram)
            reportobj.DisplayName = "Payment Receipt"

            Dim paymentreceiptdir As String = String.Empty
            paymentreceiptdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(paymentreceiptdir) Then
                Directory.CreateDirectory(paymentreceiptdir)
            Else
                Directory.Delete(paymentreceiptdir, True)
                Directory.CreateDirectory(paymentreceiptdir)
            End If

            ' Fixed file name, so each receipt render overwrites the previous one in the temp
            ' folder.
            filename = "Payment_Receipt.pdf"
            filepath = paymentreceiptdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as paymentreceipt but with the shared expenses report, whose DocType parameter
    ''' supplies the heading; no balance parameter is set.
    ''' </summary>
    Private Sub expensevoucher()
        Dim recdt1 As New DataTable

        ' Reads the same unfiltered TmpPaymentReceipt table as the receipt.
        Dim Query1 As String = "Select * from TmpPaymentReceipt"
        Using conn = New SqlCeConnection(connstr)
            Using cmd = New SqlCeCommand(Query1, conn)
                Using adp = New SqlCeDataAdapter(cmd)
                    recdt1 = New DataTable

                    adp.Fill(recdt1)
                End Using
            End Using
        End Using

        Try
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            reportobj.DataSources.Add(New ReportDataSource("Receipt", recdt1))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptprintexpenses.rdlc"

            Dim Signatory As New ReportParameter("Signatory", Defaults.LicenseKey)
            ' Heading text that distinguishes this voucher from the supplier and staff vouchers,
            ' which use the same report.
            Dim DocType As New ReportParameter("DocType", "EXPENSE VOUCHER")

            Dim reportPram() As ReportParameter = New ReportParameter() {Signatory, DocType}
            reportobj.SetParameters(reportPram)
            reportobj.DisplayName = "Expense"

            Dim paymentreceiptdir As String = String.Empty
            paymentreceiptdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(paymentreceiptdir) Then
                Directory.CreateDirectory(paymentreceiptdir)
            Else
                Directory.Delete(paymentreceiptdir, True)
                Directory.CreateDirectory(paymentreceiptdir)
            End If

            ' Fixed name, so every expense render is saved as Expense.pdf.
            filename = "Expense.pdf"
            filepath = paymentreceiptdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Differs from expensevoucher only in the DocType text, the display name and the file name.
    ''' </summary>
    Private Sub suppliervoucher()
        Dim recdt1 As New DataTable

        Dim Query1 As String = "Select * from TmpPaymentReceipt"
        Using conn = New SqlCeConnection(connstr)
            Using cmd = New SqlCeCommand(Query1, conn)
                Using adp = New SqlCeDataAdapter(cmd)
                    recdt1 = New DataTable

                    adp.Fill(recdt1)
                End Using
            End Using
        End Using

        Try
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            reportobj.DataSources.Add(New ReportDataSource("Receipt", recdt1))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptprintexpenses.rdlc"

            Dim Signatory As New ReportParameter("Signatory", Defaults.LicenseKey)
            ' Heading printed on the shared expenses report.
            Dim DocType As New ReportParameter("DocType", "SUPPLIER VOUCHER")

            Dim reportPram() As ReportParameter = New ReportParameter() {Signatory, DocType}
            reportobj.SetParameters(reportPram)
            reportobj.DisplayName = "Supplier Voucher"

            Dim paymentreceiptdir As String = String.Empty
            paymentreceiptdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(paymentreceiptdir) Then
                Directory.CreateDirectory(paymentreceiptdir)
            Else
                Directory.Delete(paymentreceiptdir, True)
                Directory.CreateDirectory(paymentreceiptdir)
            End If

            ' Fixed name, so every supplier render is saved as Supplier_Payment.pdf.
            filename = "Supplier_Payment.pdf"
            filepath = paymentreceiptdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Differs from expensevoucher only in the DocType text, the display name and the file name.
    ''' </summary>
    Private Sub staffvoucher()
        Dim recdt1 As New DataTable

        Dim Query1 As String = "Select * from TmpPaymentReceipt"
        Using conn = New SqlCeConnection(connstr)
            Using cmd = New SqlCeCommand(Query1, conn)
                Using adp = New SqlCeDataAdapter(cmd)
                    recdt1 = New DataTable

                    adp.Fill(recdt1)
                End Using
            End Using
        End Using

        Try
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            reportobj.DataSources.Add(New ReportDataSource("Receipt", recdt1))

            reportobj.ReportEmbeddedResource = "ZalvoVia.rptprintexpenses.rdlc"

            Dim Signatory As New ReportParameter("Signatory", Defaults.LicenseKey)
            ' Heading printed on the shared expenses report.
            Dim DocType As New ReportParameter("DocType", "STAFF VOUCHER")

            Dim reportPram() As ReportParameter = New ReportParameter() {Signatory, DocType}
            reportobj.SetParameters(reportPram)
            reportobj.DisplayName = "Staff Voucher"

            Dim paymentreceiptdir As String = String.Empty
            paymentreceiptdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(paymentreceiptdir) Then
                Directory.CreateDirectory(paymentreceiptdir)
            Else
                Directory.Delete(paymentreceiptdir, True)
                Directory.CreateDirectory(paymentreceiptdir)
            End If

            ' Fixed name, so every staff voucher render is saved as Staff_Payment.pdf.
            filename = "Staff_Payment.pdf"
            filepath = paymentreceiptdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a loan schedule from one LoanRegister row and its LoanSchedule instalments. Client
    ''' details go to the report as text parameters rather than a data table.
    ''' </summary>
    Private Sub loanschedule()
        'Record Details
        conn.Open()

        Dim Query As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        Dim ls_loanid As String = String.Empty
        Dim ls_clientname As String = String.Empty
        Dim ls_contactno As String = String.Empty
        Dim ls_loanacname As String = String.Empty
        Dim ls_invoiceno As String = String.Empty

        Query = "Select * from LoanRegister where Id = @Id"
        cmd = New SqlCeCommand(Query, conn)
        cmd.Parameters.AddWithValue("Id", _recordId)
        reader = cmd.ExecuteReader()

        ' When no row matches, the header fields stay empty and the customer lines print only
        ' their labels.
        If reader.Read Then
            If reader("LoanId") IsNot DBNull.Value Then
                ls_loanid = reader("LoanId").ToString()
            End If

            If reader("ClientName") IsNot DBNull.Value Then
                ls_clientname = reader("ClientName").ToString()
            End If

            If reader("ContactNo") IsNot DBNull.Value Then
                ls_contactno = reader("ContactNo").ToString()
            End If

            If reader("LoanAcName") IsNot DBNull.Value Then
                ls_loanacname = reader("LoanAcName").ToString()
            End If

            If reader("InvoiceNo") IsNot DBNull.Value Then
                ls_invoiceno = reader("InvoiceNo").ToString()
            End If
        End If

        reader.Close()


        'Particulars Details
        Dim DT_loanparticulars As New DataTable
        ' Six text columns: Col1 holds the serial number as text, and Col2 to Col6 hold date,
        ' type, EMI amount, paid amount and status, in that order.
        DT_loanparticulars.Columns.Add("Col1", GetType(String))
        DT_loanparticulars.Columns.Add("Col2", GetType(String))
        DT_loanparticulars.Columns.Add("Col3", GetType(String))
        DT_loanparticulars.Columns.Add("Col4", GetType(String))
        DT_loanparticulars.Columns.Add("Col5", GetType(String))
        DT_loanparticulars.Columns.Add("Col6", GetType(String))

        Dim DT_loanpart As New DataTable
        ' No Deleted filter is applied here, unlike the BoM and assembly queries; every instalment
        ' for the loan prints in Id order.
        Query = "SELECT * from LoanSchedule where LoanTranId = @Id Order By Id ASC"

        Using Conn2 As New SqlCeConnection(connstr)
            Using Command2 As New SqlCeCommand(Query, Conn2)
                Command2.Parameters.AddWithValue("@Id", _recordId)

                Using adp As New SqlCeDataAdapter(Command2)
                    adp.Fill(DT_loanpart)
                End Using
            End Using
        End Using
        conn.Close()

        Dim sno As Integer = 1
        Dim emidate As String = String.Empty
        Dim emityp As String = String.Empty
        Dim emiamt As String = String.Empty
        Dim paidamt As String = String.Empty
        Dim stat As String = String.Empty

        For Each drrow As DataRow In DT_loanpart.Rows
            emidate = String.Empty
            emityp = String.Empty
            emiamt = String.Empty
            paidamt = String.Empty
            stat = String.Empty

            ' EMIDate prints as day-month-year separated by dashes; the amounts keep their
            ' database text form.
            emidate = Format(drrow("EMIDate"), "dd-MM-yyyy")
            emityp = drrow("EMIType").ToString()
            emiamt = drrow("EMIAmt").ToString()
            paidamt = drrow("PaidAmt").ToString()
            stat = drrow("Status").ToString()

            ' The Integer serial is stored as text because Col1 is a String column.
            DT_loanparticulars.Rows.Add(sno, emidate, emityp, emiamt, paidamt, stat)

            sno = sno + 1
        Next

        recdt = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim CustomerDetails As String = String.Empty
        ' Each detail line joins two labelled values with ten spaces between them, for example
        ' "Customer Name : A          Contact No. : 123".
        CustomerDetails = "Customer Name : " & ls_clientname & "          Contact No. : " & ls_contactno

        Dim CustomerDetails2 As String = String.Empty
        CustomerDetails2 = "Loan A/c Name : " & ls_loanacname & "          Invoice No. : " & ls_invoiceno

        Try
            ' The report definition is set before SetParameters, which needs it to check the
            ' parameter names.
            reportobj.ReportEmbeddedResource = "ZalvoVia.rptreportloanschedule.rdlc"

            Dim DocumentTitle As New ReportParameter("documentTitle", "LOAN SCHEDULE")
            Dim Customer_ As New ReportParameter("customerDetails", CustomerDetails)
            Dim Customer_2 As New ReportParameter("customerDetails2", CustomerDetails2)

            ' Only two data sources here: the shared header and the instalment table.
            reportobj.DataSources.Add(New ReportDataSource("DataSet1", recdt))
            reportobj.DataSources.Add(New ReportDataSource("DataSet2", DT_loanparticulars))

            Dim reportPram() As ReportParameter = New ReportParameter() {DocumentTitle, Customer_, Customer_2}
            reportobj.SetParameters(reportPram)
            reportobj.DisplayName = "Loan Schedule"

            Dim tendersheetdir As String = String.Empty
            tendersheetdir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            If Not Directory.Exists(tendersheetdir) Then
                Directory.CreateDirectory(tendersheetdir)
            Else
                Directory.Delete(tendersheetdir, True)
                Directory.CreateDirectory(tendersheetdir)
            End If

            ' File name carries the LoanId; an empty id gives Loan_Schedule_.pdf.
            filename = "Loan_Schedule_" & ls_loanid & ".pdf"
            filepath = tendersheetdir & "\" & filename
            pdfbyte = reportobj.Render("PDF")

            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(pdfbyte, 0, pdfbyte.Length)
            End Using

            PdfViewer.LoadDocument(filepath)

            EmailButton.Enabled = True
            PrintButton.Enabled = True
            ExportButton.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
