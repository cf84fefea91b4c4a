' Manages the purchases grid and the closing of the supplier accounts form. StartLoadingPurchases
' shows a loading image and starts the purchases worker; when it completes, OnWorkerCompleted
' shows either the no-records image or the grid bound to transactiondata. Closing and the workers
' share the issaved flag: HandleFormClosing cancels a busy worker, cancels the close and disables
' the form, and the purchases completion handler then re-enables and closes it. On close,
' ShowSaveMessage reports the add or update result to the supplier search form, which is also
' reset.
Imports System.Data.SqlServerCe

Partial Public Class AccountsForm
    Inherits Form

    ''' <summary>
    ''' Set when a close was deferred because a worker was busy; OnWorkerCompleted reads it to
    ''' finish the close instead of binding data, then clears it.
    ''' </summary>
    Dim issaved As Boolean

    Private Sub OnWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadPurchases.RunWorkerCompleted
        ' A deferred close skips all grid work and only completes the close.
        If issaved Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            issaved = False
            Exit Sub
        End If
        ImageLoadingPurch.Visible = False
        ' Zero rows shows the no-records image in place of an empty grid.
        If (transactiondata.Rows.Count <= 0) Then
            ImageNoPurchaseRecords.Visible = True
            DataGridViewPurchases.Visible = False
        Else
            ImageNoPurchaseRecords.Visible = False
            DataGridViewPurchases.Visible = True
        End If

        ' Columns 4 to 11 use the en-IN culture, so digit-grouping formats follow Indian grouping,
        ' e.g. 1234567 shows as 12,34,567.
        DataGridViewPurchases.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(6).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(7).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        DataGridViewPurchases.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ' Set before DataSource so the bound rows take this height.
        DataGridViewPurchases.RowTemplate.Height = 35
        DataGridViewPurchases.DataSource = transactiondata
        DataGridViewPurchases.ClearSelection()

    End Sub

    Private Sub StartLoadingPurchases()
        ' RunWorkerAsync throws when the worker is already running, so a second request only shows
        ' a message.
        If BackgroundLoadPurchases.IsBusy <> True Then
            ImageLoadingPurch.Visible = True
            ImageNoPurchaseRecords.Visible = False
            DataGridViewPurchases.Visible = False
            BackgroundLoadPurchases.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub NumberRows(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridViewPurchases.RowPrePaint
        ' Writes the 1-based row number into cell 0, e.g. row index 0 shows 1, and writes only
        ' when the value differs, so repeated paints do not keep resetting the cell; index -1 is
        ' skipped.
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridViewPurchases.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridViewPurchases.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGridViewPurchases.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' The supplier id reaches ReminderForm through these DashboardForm properties, so they are
        ' set before the dialog opens.
        My.Forms.DashboardForm.DocumentType = "SUPPLIER DASHBOARD"
        My.Forms.DashboardForm.DocumentNumber = _supplierId
        Dim sfd As New ReminderForm
        sfd.ShowDialog()

    End Sub

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' AccountsLoader is checked first, so one closing attempt cancels at most one worker.
        If AccountsLoader.IsBusy = True OrElse BackgroundLoadPurchases.IsBusy = True Then
            issaved = True
            If AccountsLoader.IsBusy = True Then
                AccountsLoader.CancelAsync()
                ' Cancelling keeps the form open until the worker ends, and disabling it blocks
                ' input meanwhile.
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
            If BackgroundLoadPurchases.IsBusy = True Then
                BackgroundLoadPurchases.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ShowSaveMessage(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Messages appear only for a non-empty supplier id when the form is owned by the search
        ' form; if neither flag is set, nothing is shown and the search is not reset.
        If _supplierId <> String.Empty Then
            If Not Owner Is Nothing Then
                If Owner.Name = "frmsearchsupplier" Then
                    ' Both flags give the combined message; added alone and updated alone each
                    ' have their own wording.
                    If supplierupdated And supplieradded Then
                        My.Forms.SupplierSearchForm.ShowStatusMessage(String.Format("Supplier account '{0}' added and updated successfully!!", _supplierName))
                        My.Forms.SupplierSearchForm.ResetSearch()
                    ElseIf supplierupdated = False And supplieradded Then
                        My.Forms.SupplierSearchForm.ShowStatusMessage(String.Format("Supplier account '{0}' added successfully!!", _supplierName))
                        My.Forms.SupplierSearchForm.ResetSearch()

                    ElseIf supplierupdated And supplieradded = False Then
                        My.Forms.SupplierSearchForm.ShowStatusMessage(String.Format("Supplier account of '{0}' updated successfully!!", _supplierName))
                        My.Forms.SupplierSearchForm.ResetSearch()
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub LoadCityNames()
        Dim cmd As SqlCeCommand = New SqlCeCommand("SELECT CityName FROM CityMaster", _connection)
        Dim srcmastertbl As DataTable = New DataTable
        Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
        Dim Words As New Windows.Forms.AutoCompleteStringCollection()
        adapter.Fill(srcmastertbl)
        ' Each CityMaster row adds one suggestion, in the order the query returns them.
        For i As Integer = 0 To srcmastertbl.Rows.Count - 1
            Words.Add(srcmastertbl.Rows(i)("CityName").ToString())
        Next
        CityTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        CityTextBox.AutoCompleteCustomSource = Words
        ' Suggest mode lists matches in a drop-down without completing the text inline.
        CityTextBox.AutoCompleteMode = AutoCompleteMode.Suggest

    End Sub

    Private Sub OpenGstSearchLink(sender As Object, e As EventArgs) Handles LblStatus.Click

        ' Process.Start hands the address to the shell, which opens it in the default browser.
        Process.Start("https://services.gst.gov.in/services/searchtp")
    End Sub

End Class
