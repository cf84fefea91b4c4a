' Shows a grid of up to 100 non-deleted products from ProductMaster when the form loads, and
' suggests product names in a search combo box as the user types. Once three or more characters
' are typed, a LIKE search runs on the shared SqlCon connection. Its results refill the shared
' suggestion collection, which becomes the combo's autocomplete source, and the list drops open.
' The load query uses its own short-lived connection instead.
Imports System.Data.SqlServerCe

Public Class ProductTileForm
    Dim querystring As String = BillingData.GetConnectionString()
    Private SqlCon As New SqlCeConnection(querystring)
    Dim data As New AutoCompleteStringCollection()
    Private Sub ProductTileForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = New DataTable()
        Dim sqlQuery As String = String.Empty
        ' Only the first 100 matching rows are loaded into the grid.
        sqlQuery = "SELECT top 100 Id, ProductName, SalePrice, ItemImage, MRP, SaleDiscount from ProductMaster where Deleted = 0"
        Using conn As SqlCeConnection = New SqlCeConnection(querystring)
            Using cmd As SqlCeCommand = New SqlCeCommand(sqlQuery, conn)
                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    dt = New DataTable()
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        ProductGrid.DataSource = dt

    End Sub

    Private Sub LoadCompleteData(ByVal productname As String)
        ' Open runs before the Try, so if it throws, the Finally does not run.
        SqlCon.Open()
        Dim dr As SqlCeDataReader = Nothing
        Try
            Dim sqlQuery As String = "select ProductName from ProductMaster where ProductName LIKE @Keyword and Deleted = 0"
            Dim cmd As SqlCeCommand = New SqlCeCommand(sqlQuery, SqlCon)

            ' Wrapping the text in % wildcards matches it anywhere in the name, so "tea" matches
            ' "Green Tea Pack".
            cmd.Parameters.AddWithValue("Keyword", "%" & productname & "%")
            dr = cmd.ExecuteReader()

            ' Clearing first means the suggestions reflect only the latest search text.
            data.Clear()
            While dr.Read()
                data.Add(dr("ProductName").ToString)
            End While
        Finally
            If dr IsNot Nothing Then dr.Close()
            SqlCon.Close()
        End Try
        SearchComboBox.AutoCompleteCustomSource = data
        SearchComboBox.DroppedDown = True
    End Sub

    Private Sub SearchComboBox_TextChanged(sender As Object, e As EventArgs) Handles SearchComboBox.TextChanged
        ' With fewer than three characters, the previous suggestions stay in place.
        If SearchComboBox.Text.Length >= 3 Then
            LoadCompleteData(SearchComboBox.Text)
            ' Puts the caret after the typed text so that further typing appends to it.
            SearchComboBox.SelectionStart = SearchComboBox.Text.Length
        End If
    End Sub
End Class
