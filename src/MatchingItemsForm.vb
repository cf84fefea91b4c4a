' Lists stock serial entries whose serial begins with a search text taken from either the purchase
' entry form or the purchase return form, then passes the chosen product's id back to that form.
' The caller is chosen by flags on those forms: PurchaseEntryForm.IsEditing2 is checked first,
' then PurchaseReturnForm.IsSaved. The caller sets its flag and search text before opening this
' form. Picking a row or closing the form clears the flag.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class MatchingItemsForm
    ''' <summary>
    ''' GenReturnSearch uses this connection string to open a new connection for each search.
    ''' </summary>
    Dim labelconstr As String = BillingData.GetConnectionString()
    Dim lablecon As New SqlCeConnection(labelconstr)


    Private Sub MatchingItemsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Any label value not matched here falls back to the "Serial Numbers" header.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialNoColumn.HeaderText = "Part Numbers"
            Case "Barcode"
                SerialNoColumn.HeaderText = "Barcode"
            Case "Batch No"
                SerialNoColumn.HeaderText = "Batch Numbers"
            Case Else
                SerialNoColumn.HeaderText = "Serial Numbers"
        End Select

        If My.Forms.PurchaseEntryForm.IsEditing2 Then
            GenReturnSearch(My.Forms.PurchaseEntryForm.searchWord)
        ElseIf My.Forms.PurchaseReturnForm.IsSaved Then
            GenReturnSearch(My.Forms.PurchaseReturnForm.SearchText)
        End If
    End Sub
    Private Sub GenReturnSearch(ByVal snumber As String)
        Dim query As String = String.Empty
        ' Matches only rows that are not deleted and come from purchase or stock adjustment credit
        ' entries, newest Id first.
        query = "SELECT P.ProductName, S.SerialNo, S.ProductId from ProductMaster AS P, StockSerials As S where S.Deleted = 0 and S.ProductId = P.Id and S.SerialNo like @SearchWord and (S.AccountType = 'PURCHASE' or S.AccountType = 'STOCK ADJUSTMENT CREDIT') Order By S.Id Desc"

        Dim dt As New DataTable
        Using con As New SqlCeConnection(labelconstr)
            Using com As New SqlCeCommand(query, con)
                ' The trailing % gives a prefix match, so "AB" matches "AB12" but not "XAB". An
                ' empty search text returns every qualifying row.
                com.Parameters.AddWithValue("@SearchWord", snumber & "%")

                Using sda As New SqlCeDataAdapter(com)
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        ItemsGrid.RowTemplate.Height = 25
        ItemsGrid.DataSource = dt
        ItemsGrid.ClearSelection()
        ItemsGrid.Focus()
        ' Column 2 holds ProductId. It is hidden but read back on selection, so it must stay third
        ' in the SELECT list.
        ItemsGrid.Columns(2).Visible = False
    End Sub

    Private Sub ItemsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If My.Forms.PurchaseEntryForm.IsEditing2 Then
            ' The hidden third cell supplies the ProductId of the clicked row.
            My.Forms.PurchaseEntryForm.LoadProductById(ItemsGrid.Rows(e.RowIndex).Cells(2).Value.ToString)
            My.Forms.PurchaseEntryForm.IsEditing2 = False
            Me.Close()
        ElseIf My.Forms.PurchaseReturnForm.IsSaved Then
            My.Forms.PurchaseReturnForm.LoadProductById(ItemsGrid.Rows(e.RowIndex).Cells(2).Value.ToString)
            My.Forms.PurchaseReturnForm.IsSaved = False
            Me.Close()
        End If
    End Sub

    Private Sub ItemsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then

            If ItemsGrid.CurrentCell IsNot Nothing Then
                If My.Forms.PurchaseEntryForm.IsEditing2 Then
                    My.Forms.PurchaseEntryForm.LoadProductById(ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString)
                    My.Forms.PurchaseEntryForm.IsEditing2 = False
                End If
                ' Unlike the double-click handler, each flag is tested separately here.
                If My.Forms.PurchaseReturnForm.IsSaved Then
                    My.Forms.PurchaseReturnForm.LoadProductById(ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString)
                    My.Forms.PurchaseReturnForm.IsSaved = False
                End If
            End If

            ' Setting e.Handled keeps the grid from moving to the next row. The form closes even
            ' when no cell is current.
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub MatchingItemsForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' This also runs after a selection, when the flag is already cleared. Exiting early leaves
        ' the return form's flag untouched.
        If My.Forms.PurchaseEntryForm.IsEditing2 Then
            My.Forms.PurchaseEntryForm.IsEditing2 = False
            Exit Sub
        End If
        If My.Forms.PurchaseReturnForm.IsSaved Then
            My.Forms.PurchaseReturnForm.IsSaved = False
        End If
    End Sub

    Private Sub MatchingItemsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
