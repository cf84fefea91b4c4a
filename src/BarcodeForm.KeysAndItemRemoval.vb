' Handles part of the barcode form: it loads the next tracker id from the local SQL Server CE
' database, and it opens the template window. It also filters the keys typed into the quantity and
' start fields, and closes the form on Escape. Grid cell clicks open a context menu and store the
' clicked row in RowIndex, which the remove handler then deletes from BarcodeTable.
' DeleteTempBarcodes clears the TempBarcodes table on its own connection and reports success as a
' Boolean.
Imports System.Data.SqlServerCe

Partial Public Class BarcodeForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadNextTrackId()

        ' The shared connection is opened outside the Try, so the Finally block runs only once
        ' opening has succeeded, and it always closes the connection after that.
        _sqlConnection.Open()
        Try
        Dim sqlStr As String
        sqlStr = "Select BarcodeTrackId from Trackers"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sqlStr, _sqlConnection)


        Using rdr As SqlCeDataReader = cmd.ExecuteReader()
        ' Only the first row returned is read. If the table has no rows, NextTrackId keeps its
        ' previous value and is still incremented below.
        If rdr.Read() Then
            If rdr("BarcodeTrackId") IsNot DBNull.Value Then
                NextTrackId = rdr("BarcodeTrackId").ToString
            Else
                NextTrackId = 1000
            End If
        End If
        rdr.Close()
        End Using

        Finally
            _sqlConnection.Close()
        End Try
        ' The increment runs after every path. A stored 1500 gives 1501, and a NULL gives 1001.
        NextTrackId += 1

    End Sub


    Private Sub ShowBarcodeTemplates(sender As Object, e As EventArgs) Handles TemplatesButton.Click
        ' The access-denied message is shown whenever IsRestrictedMode is False.
        If Not UserRights.IsRestrictedMode Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' DashboardForm.UseZplBarcode picks which entry window opens. A window already on screen is left as
        ' is.
        If Not My.Forms.DashboardForm.UseZplBarcode Then
            If Not My.Forms.BarcodeTemplatesForm.Visible Then
                My.Forms.BarcodeTemplatesForm.Show(Me)
            End If
        Else
            If Not My.Forms.ZplTemplateForm.Visible Then
                My.Forms.ZplTemplateForm.Show(Me)
            End If
        End If

    End Sub

    Private Sub OnDigitsKeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        ' Control characters such as Backspace still pass, so the user can edit the field. Every
        ' other non-numeric key is discarded.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub OnDigitsKeyPressSecond(sender As Object, e As KeyPressEventArgs) Handles FromTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    Private Sub OnEscapeKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' ItemSearchForm is focused only when this form has an owner, so that focus returns
            ' there before the form closes.
            If Me.Owner IsNot Nothing Then
                My.Forms.ItemSearchForm.Focus()
            End If
            Me.Close()

            e.Handled = True
        End If
    End Sub

    Private Sub OnGridCellContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ProductsGrid.CellClick
        ' Header cells report RowIndex -1 and open no menu.
        If e.RowIndex < 0 Then Return
        Dim xpos As Integer = System.Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
        Dim ypos As Integer = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
        Dim ptadd As New System.Drawing.Point(xpos, ypos)
        ItemContextMenu.Show(Me, ptadd)
        ' RowIndex is stored here for OnRemoveProductClick, which deletes that row of
        ' BarcodeTable.
        RowIndex = ProductsGrid.CurrentCell.RowIndex
    End Sub

    Private Sub OnRemoveProductClick(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click

        ' No is the default button, and any answer other than No removes the row.
        If MessageBox.Show("Are you sure to remove selected product?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
             <> System.Windows.Forms.DialogResult.No Then

            ' Delete marks the row as deleted in the DataTable. Rebinding the DataSource refreshes
            ' the grid.
            BarcodeTable.Rows(RowIndex).Delete()
            ProductsGrid.DataSource = BarcodeTable
            ProductsGrid.ClearSelection()
            MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Exit Sub
        End If
    End Sub

    Public Function DeleteTempBarcodes(ByVal wantchanges As Boolean) As Boolean
        Dim str As String = String.Empty
        str = str + "Delete from TempBarcodes"

        ' The delete runs on its own connection inside a transaction, so that a failure can be
        ' rolled back.
        Using conection1 As SqlCeConnection = New SqlCeConnection(ConnectionString)
            conection1.Open()
            Dim oTrans As SqlCeTransaction = conection1.BeginTransaction
            Using command1 As SqlCeCommand = New SqlCeCommand()
                command1.Transaction = oTrans
                command1.Connection = conection1
                command1.CommandType = CommandType.Text
                command1.CommandText = str
                Try

                    command1.ExecuteNonQuery()
                    ' The function returns True only after the commit succeeds.
                    oTrans.Commit(CommitMode.Immediate)
                    conection1.Close()
                    DeleteTempBarcodes = True
                Catch ex As Exception
                    Try
                        oTrans.Rollback()
                    Catch ex2 As Exception
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Delete RB")
                        DeleteTempBarcodes = False
                    End Try

                    ' This closes the form's shared connection, not conection1. The Using block
                    ' disposes conection1.
                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Delete")
                    DeleteTempBarcodes = False
                End Try

            End Using
        End Using

    End Function
End Class
