' Lists invoices placed on hold in a local SQL Server Compact database and hands a chosen one back
' to the invoice form that opened this window. loadDocs fills the grid when the form loads. A
' double-click or Enter reads the hidden Id column of the chosen row, passes it to a load method
' picked by the owner form's Name, then closes. The clear-all link deletes both hold tables inside
' one transaction on the shared sqlconn field, and Escape closes the form.
Imports System.Data.SqlServerCe

Public Class HoldInvoicesForm
    Dim constr_ As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Opened only in ClearAllLink_LinkClicked and kept open across both deletes, so that they
    ''' share one transaction.
    ''' </summary>
    Dim sqlconn As New SqlCeConnection(constr_)
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub HoldInvoicesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        loadDocs()
    End Sub

    Private Sub loadDocs()
        Dim SQLQuery = String.Empty
        ' The handlers read columns by position, so this order matters: TotalAmount is column 4
        ' and Id is column 5. Sorting by Id descending lists the newest holds first.
        SQLQuery = "SELECT InvoiceType, ClientName, MobileNo, Address, TotalAmount, Id from HoldDocuments Order By Id Desc"
        Dim dtb As New DataTable
        ' The Using blocks close the connection once Fill returns, and the filled DataTable stays
        ' usable on its own afterwards.
        Using cnn As New SqlCeConnection(constr_)
            Using command As New SqlCeCommand(SQLQuery, cnn)
                Using adapter = New SqlCeDataAdapter(command)
                    adapter.Fill(dtb)
                End Using
            End Using
        End Using
        ' Formats the TotalAmount column with Indian (en-IN) number conventions.
        ItemsGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.RowTemplate.Height = 25
        ItemsGrid.DataSource = dtb
        ItemsGrid.ClearSelection()
        ItemsGrid.Focus()
        ' The Id column is hidden, but both handlers below still read it through Cells(5).
        ItemsGrid.Columns(5).Visible = False
        ' Clear-all is offered only when at least one held row exists.
        If dtb.Rows.Count > 0 Then
            ClearAllLink.Enabled = True
        Else
            ClearAllLink.Enabled = False
        End If
    End Sub

    Private Sub ItemsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        ' A RowIndex of -1 means the header row, so a double-click on a header does nothing.
        If e.RowIndex >= 0 Then
            If Me.Owner IsNot Nothing Then
                ' An owner with any other Name receives no Id, but the form still closes.
                Select Case Me.Owner.Name
                    Case "frmexpertengine"
                        InvoiceForm.LoadHoldTransaction(ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                    Case "frminvoice"
                        InvoiceForm2.LoadHoldInvoice(ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                End Select
            End If
            Me.Close()
        End If

    End Sub

    Private Sub ItemsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The CurrentCell check skips loading when the grid has no rows.
            If Me.Owner IsNot Nothing AndAlso ItemsGrid.CurrentCell IsNot Nothing Then
                If Me.Owner.Name = "frmexpertengine" Then
                    InvoiceForm.LoadHoldTransaction(ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                End If
                If Me.Owner.Name = "frminvoice" Then
                    InvoiceForm2.LoadHoldInvoice(ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                End If
            End If
            ' Handled keeps the grid from also acting on Enter, such as moving to the next row,
            ' before the form closes.
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub HoldInvoicesForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub


    Private Sub ClearAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearAllLink.LinkClicked
        ' No is the default button, so pressing Enter at the prompt does not delete anything.
        If MessageBox.Show("Are you sure to clear all transactions on hold?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        sqlconn.Open()
        ' Running both deletes in one transaction means HoldDocuments and HoldParticulars are
        ' cleared together or not at all.
        Dim trans2 As SqlCeTransaction = sqlconn.BeginTransaction()
        Using command As New SqlCeCommand
            command.Transaction = trans2
            command.Connection = sqlconn
            command.CommandType = CommandType.Text
            command.CommandText = "Delete from HoldDocuments"
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans2.Rollback()
                Catch Exs As Exception
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(Exs.ToString.Substring(0, 250), "Error", "Hold Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete")
                Exit Sub
            End Try
        End Using
        Using command As New SqlCeCommand
            command.Transaction = trans2
            command.Connection = sqlconn
            command.CommandType = CommandType.Text
            command.CommandText = "Delete from HoldParticulars"
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' Rolling back here also undoes the HoldDocuments delete that has already run.
                    trans2.Rollback()
                Catch Exs As Exception
                    DatabaseLogging.LogEvent(Exs.ToString.Substring(0, 250), "Error", "Hold Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete 2")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate writes the changes to the database file before Commit returns.
        trans2.Commit(CommitMode.Immediate)
        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        ' Focus returns to InvoiceForm2 whichever form opened this one.
        InvoiceForm2.Focus()
        Me.Close()
    End Sub

End Class
