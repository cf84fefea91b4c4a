' Bulk and single-order actions for the online orders grid, plus an Excel export of the orders
' currently in view. Ticked rows are found through the checkbox in column 0. Their column 8 and
' column 5 values are passed to RejectOrder, CloseOrder or DeleteOrder, while the column 3 value
' keys the details dialog and invoice conversion. The order actions refuse to run while
' _syncInProgress is set. Edits, rejections and closes set DataChanged and show SyncPendingLabel.
' The select-all link and checkbox share _allRowsSelected, and the link detaches the checkbox
' handler while toggling so one click flips the rows only once.
Imports Newtonsoft
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports OfficeOpenXml
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    Private Sub RejectSelectedOrders(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles RejectLink.LinkClicked
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_order", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to reject selected online order(s)?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Moving the current cell to column 1 ends any pending edit in the checkbox column, so a
        ' box the user just ticked is committed before the rows are read. The null check lets this
        ' run on a grid with no current cell.
        If OrdersGrid.CurrentCell IsNot Nothing Then OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        Dim amount = 0
        Dim Order_ID = String.Empty
        ' Only rows whose column 0 checkbox is ticked are processed, each passing False as the
        ' third argument, whereas the context-menu path passes True. The running count decides
        ' which message follows.
        For Each rw As DataGridViewRow In OrdersGrid.Rows
            If Convert.ToBoolean(rw.Cells(0).Value) = True Then
                Order_ID = rw.Cells(8).Value.ToString
                RejectOrder(Order_ID, rw.Cells(5).Value.ToString, False)
                amount = amount + 1
            End If
        Next
        ' These are set even when no row was ticked, so the pending-sync label appears after an
        ' empty run too.
        DataChanged = True
        SyncPendingLabel.Visible = True
        If amount > 0 Then
            MessageBox.Show(amount & " sale order(s) rejected successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The grid is reloaded only when at least one order was rejected.
            RefreshOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as RejectSelectedOrders but calls CloseOrder for each ticked row. Here the current
    ''' cell is reassigned without a null check, so the grid must have a current cell when this
    ''' runs.
    ''' </summary>
    Private Sub CloseSelectedOrders(sender As Object, e As LinkLabelLinkClickedEventArgs)
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_order", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to close selected online order(s)?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        Dim amount = 0
        Dim Order_ID = String.Empty
        For Each rw As DataGridViewRow In OrdersGrid.Rows
            If Convert.ToBoolean(rw.Cells(0).Value) = True Then
                Order_ID = rw.Cells(8).Value.ToString
                CloseOrder(Order_ID, rw.Cells(5).Value.ToString, False)
                amount = amount + 1
            End If
        Next
        DataChanged = True
        SyncPendingLabel.Visible = True
        If amount > 0 Then
            MessageBox.Show(amount & " sale order(s) closed successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub OnSelectAllLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectLink.LinkClicked
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        ' Setting SelectCheckBox.Checked inside SetAllRowsChecked would otherwise raise
        ' CheckedChanged and run SetAllRowsChecked a second time, flipping the rows straight back.
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf OnSelectAllToggled
        SetAllRowsChecked()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf OnSelectAllToggled
    End Sub

    ''' <summary>
    ''' Toggles by the _allRowsSelected flag rather than by the checkbox state, writes the same
    ''' value into the SelectAll cell of every row, then brings the checkbox and flag into line.
    ''' Trace from the checkbox: the user ticks it, and CheckedChanged runs this with the flag
    ''' False. All rows become True and the flag becomes True. Setting Checked to True again raises
    ''' no further event because the value does not change.
    ''' </summary>
    Private Sub SetAllRowsChecked()
        Dim rowindex = 0
        If _allRowsSelected Then
            While (rowindex < OrdersGrid.RowCount)
                OrdersGrid.Rows(rowindex).Cells("SelectAll").Value = False
                rowindex = rowindex + 1
            End While
            SelectCheckBox.Checked = False
            _allRowsSelected = False
        Else
            While (rowindex < OrdersGrid.RowCount)
                OrdersGrid.Rows(rowindex).Cells("SelectAll").Value = True
                rowindex = rowindex + 1
            End While
            _allRowsSelected = True
            SelectCheckBox.Checked = True
        End If
    End Sub

    Private Sub OnSelectAllToggled(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        SetAllRowsChecked()
    End Sub

    Private Sub OnEditOrderClicked(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim FPI As New OrderDetailsForm
        ' The details dialog is keyed by the column 3 value, not the column 8 value used for
        ' reject, close and delete.
        FPI._orderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
        If FPI.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            RefreshOrders()
        End If
    End Sub

    Private Sub OnConvertOrderClicked(sender As Object, e As EventArgs) Handles ConvertToInvoiceMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Only "General" and "Professional" open an invoice builder; any other business type
        ' leaves this handler doing nothing.
        Select Case DashboardForm.BusinessType
            Case "General"
                ' If the builder is already visible, nothing is passed to it and this form stays
                ' open.
                If InvoiceForm2.Visible = False Then
                    DashboardForm.DocumentNumber = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
                    DashboardForm.CallerForm = "Convert Online Order"
                    InvoiceForm2.Show(DashboardForm)
                    ' The builder is shown before this form closes, and it reads the document
                    ' number from DashboardForm.
                    Me.Close()
                End If
            Case "Professional"
                If InvoiceForm.Visible = False Then
                    DashboardForm.DocumentNumber = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
                    DashboardForm.CallerForm = "Convert Online Order"
                    InvoiceForm.Show(DashboardForm)
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub OnRejectOrderClicked(sender As Object, e As EventArgs) Handles RejectMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Acts on the current row only, passing True as the third argument, unlike the bulk link,
        ' which passes False.
        If OrdersGrid.CurrentCell.RowIndex >= 0 Then
            SelectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
            RejectOrder(SelectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Single-row counterpart of CloseSelectedOrders for the current row, passing True as the third
    ''' argument.
    ''' </summary>
    Private Sub OnCloseOrderClicked(sender As Object, e As EventArgs)
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If OrdersGrid.CurrentCell.RowIndex >= 0 Then
            SelectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
            CloseOrder(SelectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    Private Sub OnDeleteOrderClicked(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' With no approval code configured, the delete goes ahead. Otherwise PasscodeForm must
        ' return OK. OrElse stops at the first true test, so the passcode dialog appears only when
        ' a code is set.
        If DashboardForm.ApprovalCode = String.Empty OrElse (Not DashboardForm.ApprovalCode = String.Empty AndAlso New PasscodeForm().ShowDialog() = Windows.Forms.DialogResult.OK) Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                SelectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                ' DeleteOrder receives the column 8 and column 5 values, True, and the column 3
                ' value used by the details dialog.
                DeleteOrder(SelectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString)
            End If
        End If
    End Sub

    Private Sub OnGridCellDoubleClicked(sender As Object, e As DataGridViewCellEventArgs) Handles OrdersGrid.CellDoubleClick
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Double-clicks in the checkbox column do not open the details dialog.
        If Not e.ColumnIndex = 0 AndAlso OrdersGrid.CurrentCell.RowIndex >= 0 Then
            Dim FPI As New OrderDetailsForm
            FPI._orderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            ' After OK, the order is marked as pending sync, but the grid is not reloaded here,
            ' unlike the context-menu edit.
            If FPI.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataChanged = True
                SyncPendingLabel.Visible = True
            End If
        End If
    End Sub

    Private Sub OnExportExcelClicked(sender As Object, e As EventArgs) Handles ExportOrdersButton.Click
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim resultTable = New DataTable()
        ' DefaultView.ToTable copies the rows as currently filtered and sorted by the view, so the
        ' export follows that view rather than the full table.
        resultTable = _orderTable.DefaultView.ToTable()
        ' SNo is inserted as the first column and Id dropped, so the sheet columns follow the
        ' remaining column order of _orderTable.
        resultTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        resultTable.Columns.Remove("Id")
        Dim rowcount = 0
        ' snumber is a String that VB converts implicitly on each addition, so three rows receive
        ' SNo values 1, 2 and 3.
        Dim snumber As String = 1
        For Each row As DataRow In resultTable.Rows
            resultTable.Rows(rowcount)("SNo") = snumber
            snumber = snumber + 1
            rowcount = rowcount + 1
        Next
        rowcount = 0
        Try
            Dim excel As New ExcelPackage()
            Dim worksheet As ExcelWorksheet = excel.Workbook.Worksheets.Add("Online Orders")
            ' The header row written here holds the table's column names; it is overwritten
            ' further down with display names.
            worksheet.Cells("A1").LoadFromDataTable(resultTable, True)
            worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            ' Formats and headers are tied to fixed positions: D shows dates as dd-MMM-yy and G
            ' shows two decimals, so an amount of 12.5 displays as 12.50. If _orderTable gains or
            ' loses a column, these land on the wrong data.
            worksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            worksheet.Column(7).Style.Numberformat.Format = "0.00"
            worksheet.Column(1).Width = 15
            worksheet.Column(2).Width = 15
            worksheet.Column(3).Width = 15
            worksheet.Column(4).Width = 15
            worksheet.Column(5).Width = 40
            worksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(6).Width = 15
            worksheet.Column(7).Width = 15
            worksheet.Column(8).Width = 15
            worksheet.Cells("A1").Value = "SNo."
            worksheet.Cells("B1").Value = "Status"
            worksheet.Cells("C1").Value = "Order ID"
            worksheet.Cells("D1").Value = "Date"
            worksheet.Cells("E1").Value = "Client Name"
            worksheet.Cells("F1").Value = "Contact No."
            worksheet.Cells("G1").Value = "Amount"
            worksheet.Cells("H1").Value = "Type"
            ' XFD is the last Excel column, so the heading style covers the entire first row, not
            ' just A to H.
            Dim heading As ExcelRange = worksheet.Cells("A1:XFD1")
            heading.Style.Font.Bold = True
            heading.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            heading.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            heading.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            heading.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
            Dim savedialog = New SaveFileDialog()
            ' The dashes in the dd-MM-yyyy form become underscores, so the suggested name reads
            ' Online_Orders_, then the start date, then _to_, then the end date.
            Dim startdate As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim enddate As String = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")
            savedialog.FileName = "Online_Orders_" & startdate & "_to_" & enddate
            savedialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            savedialog.FilterIndex = 1
            If savedialog.ShowDialog() = DialogResult.OK Then
                ' File.Create makes or truncates the file and is closed at once; WriteAllBytes
                ' then writes the whole package in one call.
                Dim filestream As IO.FileStream = File.Create(savedialog.FileName)
                filestream.Close()
                File.WriteAllBytes(savedialog.FileName, excel.GetAsByteArray)
                filestream.Dispose()
                Cursor = Cursors.Default
                ' Opens the saved workbook with whatever application the system associates with
                ' its extension.
                System.Diagnostics.Process.Start(savedialog.FileName)
            End If
            Cursor = Cursors.Default
            heading.Dispose()
            worksheet.Dispose()
            excel.Dispose()
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
End Class
