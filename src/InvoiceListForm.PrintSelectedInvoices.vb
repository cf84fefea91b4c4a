' Invoice ids ticked in the grid's first column are collected into a comma-separated string and
' handed to a BackgroundWorker, which opens the shared connection and calls LoadInvoice once per
' id while reporting a running count to the wait label. The cancel link only sets a flag that the
' worker checks before each id. On completion the form either closes, when _closeAfterPrint is
' set, or hides the panel and unticks every row. LoadPrintSettings fills three print flags from
' the first settings row.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

Partial Public Class InvoiceListForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by LoadPrintSettings, which falls back to True, False and False when no row or
    ''' value exists.
    ''' </summary>
    Private _printDocType As Boolean, _printTime As Boolean, _printOperatorName As Boolean

#Region "Document Printing"
    ''' <summary>
    ''' The UI thread writes _selectedIds and _totalToPrint before RunWorkerAsync starts, so the
    ''' worker reads settled values; _cancelPrint is written by the UI thread and polled by the
    ''' worker.
    ''' </summary>
    Dim _selectedIds As String, _totalToPrint As Integer, _printedCount As Integer, _cancelPrint As Boolean

    Private Sub PrintSelectedLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkPrint.LinkClicked
        Dim dialogResult As New DialogResult
        dialogResult = MessageBox.Show(String.Format("Are you sure to print all selected invoice(s)?" + Environment.NewLine + Environment.NewLine +
            "Important : This process may take sometime to complete depending upon number of documents selected and hardware configuration.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' With Yes/No buttons, anything other than No means Yes.
        If dialogResult <> Windows.Forms.DialogResult.No Then
            If PrintWorker.IsBusy = True Then
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            _totalToPrint = 0
            _printedCount = 0

            ' Moving the current cell off the checkbox column ends any pending edit, so the tick
            ' just clicked is in the cell's Value before the rows are scanned.
            If ResultsGrid.CurrentCell IsNot Nothing Then ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
            ResultsGrid.ClearSelection()

            'Gather Transaction Id for selected records
            Dim id As Integer = 0

            _selectedIds = String.Empty

            For Each sas As DataGridViewRow In ResultsGrid.Rows
                If Convert.ToBoolean(sas.Cells(0).Value) = True Then
                    ' Column 11 holds the invoice id. Every id gets a trailing comma, so two
                    ' ticked rows give "17,42,".
                    _selectedIds += sas.Cells(11).Value.ToString + ","
                    id += 1
                End If
            Next

            ' id counts the ticked rows, so zero means nothing was selected.
            If id <= 0 Then
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If _selectedIds <> String.Empty Then
                ' Used as the denominator in the progress label.
                _totalToPrint = id
                _cancelPrint = False
                If Not PrintWorker.IsBusy = True Then
                    WaitLabel.Text = "Please wait......preparing"
                    PrintPanel.Visible = True
                    PrintWorker.RunWorkerAsync()
                Else
                    MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    Private Sub PrintWorkerDoWork(sender As Object, e As DoWorkEventArgs) Handles PrintWorker.DoWork
        Dim invoiceIds() As String = _selectedIds.Split(","c)
        ' The connection stays open for the whole batch, and Finally closes it even if LoadInvoice
        ' throws.
        _connection.Open()
        Try
        For Each invoiceId As String In invoiceIds
            ' "17,42," splits into "17", "42" and "", and the empty last part ends the loop.
            ' Cancelling takes effect only here, so the invoice already loading finishes first.
            If invoiceId = "" OrElse _cancelPrint = True Then Exit For
            ' The count is reported before loading, so the label reads "2 / 2" while the second
            ' invoice is processed. ProgressPercentage carries this count, not a percentage.
            _printedCount += 1
            PrintWorker.ReportProgress(_printedCount)
            LoadInvoice(invoiceId)
        Next
        Finally
        _connection.Close()
        End Try
    End Sub

    Private Sub PrintWorkerProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles PrintWorker.ProgressChanged
        WaitLabel.Text = "Printing document...... " & e.ProgressPercentage & " / " & _totalToPrint
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends, whether it finished, was cancelled or threw.
    ''' </summary>
    Private Sub PrintWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles PrintWorker.RunWorkerCompleted
        If _closeAfterPrint = True Then
            Me.Close()
            _closeAfterPrint = False
        Else
            PrintPanel.Visible = False

            If ResultsGrid.CurrentCell IsNot Nothing Then ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
            ResultsGrid.ClearSelection()

            ' Detached so the programmatic unticking below does not fire HandleSelectAllChecked,
            ' then re-attached afterwards.
            RemoveHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
            For i As Integer = 0 To ResultsGrid.RowCount - 1
                ResultsGrid.Rows(i).Cells("SelectAll").Value = False
            Next
            SelectCheckBox2.Checked = False
            AddHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
        End If
    End Sub

    Private Sub CancelPrintLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkCancel.LinkClicked
        Dim dialogResult As New DialogResult
        dialogResult = MessageBox.Show(String.Format("Are you sure to stop printing selected invocie(s)?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If dialogResult <> Windows.Forms.DialogResult.No Then
            _cancelPrint = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the first row of PoSSettings is read. A NULL PrintDocType defaults to True, and NULL
    ''' values in the other two columns default to False.
    ''' </summary>
    Private Sub LoadPrintSettings()

        _connection.Open()
        Dim q As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim cmd As New SqlCeCommand(q, _connection)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            If Not dr("PrintDocType") Is DBNull.Value Then
                If CBool(dr("PrintDocType")) = True Then
                    _printDocType = True
                Else
                    _printDocType = False
                End If
            Else
                _printDocType = True
            End If

            If Not dr("PrintOperatorName") Is DBNull.Value Then
                If CBool(dr("PrintOperatorName")) = True Then
                    _printOperatorName = True
                Else
                    _printOperatorName = False
                End If
            Else
                _printOperatorName = False
            End If

            If Not dr("PrintTime") Is DBNull.Value Then
                If CBool(dr("PrintTime")) = True Then
                    _printTime = True
                Else
                    _printTime = False
                End If
            Else
                _printTime = False
            End If
        Else
            _printDocType = True
            _printOperatorName = False
            _printTime = False
        End If
        dr.Close()
        _connection.Close()

    End Sub


End Class
