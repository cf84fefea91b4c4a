Imports System.Data.SqlServerCe

''' <summary>
''' Item suggestions for the point-of-sale screen, worked out from the saved sale invoices. Load
''' reads the sale lines once. GetSuggestions scores each active item on four counts, each scaled so
''' the best item has 1, and weighted by the caller: sales in the last 30 days, sales in all, sales
''' to this customer's mobile number, and sales on invoices that also hold an item of the cart.
''' </summary>
Module RecommendationEngine
    Friend IsLoaded As Boolean = False

    Private Structure SaleLine
        Dim InvoiceId As String
        Dim ItemId As String
        Dim MobileNo As String
        Dim TranDate As Date
    End Structure

    Private _saleLines As New List(Of SaleLine)
    ''' <summary>
    ''' Active, non-internal items by Id, the ones the billing screen can add.
    ''' </summary>
    Private _itemNames As New Dictionary(Of String, String)

    Public Sub Load()
        Dim saleLines As New List(Of SaleLine)
        Dim itemNames As New Dictionary(Of String, String)
        Using con As New SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Using cmd As New SqlCeCommand("Select Id, ProductName from ProductMaster where Deleted = 0 and Status = 1 and InternalProduct = 0", con)
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        itemNames(reader("Id").ToString()) = reader("ProductName").ToString()
                    End While
                End Using
            End Using
            Using cmd As New SqlCeCommand("Select P.InvTranId, P.ItemId, I.MobileNo, I.TranDate from SaleInvoiceParticulars P INNER JOIN SaleInvoices I ON P.InvTranId = I.Id where P.Deleted = 0 and I.Deleted = 0", con)
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim line As New SaleLine
                        line.InvoiceId = reader("InvTranId").ToString()
                        line.ItemId = reader("ItemId").ToString()
                        line.MobileNo = reader("MobileNo").ToString()
                        If reader("TranDate") IsNot DBNull.Value Then line.TranDate = CDate(reader("TranDate"))
                        saleLines.Add(line)
                    End While
                End Using
            End Using
        End Using
        _saleLines = saleLines
        _itemNames = itemNames
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' Items not in the cart with a score above zero, best first, as (ItemId, name, score).
    ''' </summary>
    Public Function GetSuggestions(ByVal cartItemIds As List(Of String), ByVal mobileNo As String, ByVal recentWeight As Double, ByVal overallWeight As Double, ByVal customerWeight As Double, ByVal togetherWeight As Double) As List(Of Tuple(Of String, String, Double))
        Dim cartInvoices As New HashSet(Of String)
        For Each line As SaleLine In _saleLines
            If cartItemIds.Contains(line.ItemId) Then cartInvoices.Add(line.InvoiceId)
        Next

        Dim recent As New Dictionary(Of String, Double)
        Dim overall As New Dictionary(Of String, Double)
        Dim customer As New Dictionary(Of String, Double)
        Dim together As New Dictionary(Of String, Double)
        Dim recentFrom As Date = Now.Date.AddDays(-30)
        For Each line As SaleLine In _saleLines
            CountSale(overall, line.ItemId)
            If line.TranDate >= recentFrom Then CountSale(recent, line.ItemId)
            If mobileNo <> String.Empty AndAlso line.MobileNo = mobileNo Then CountSale(customer, line.ItemId)
            If cartInvoices.Contains(line.InvoiceId) Then CountSale(together, line.ItemId)
        Next

        Dim recentTop As Double = TopCount(recent), overallTop As Double = TopCount(overall)
        Dim customerTop As Double = TopCount(customer), togetherTop As Double = TopCount(together)
        Dim suggestions As New List(Of Tuple(Of String, String, Double))
        For Each item As KeyValuePair(Of String, String) In _itemNames
            If cartItemIds.Contains(item.Key) Then Continue For
            Dim score As Double = recentWeight * Share(recent, recentTop, item.Key) + overallWeight * Share(overall, overallTop, item.Key) +
                                  customerWeight * Share(customer, customerTop, item.Key) + togetherWeight * Share(together, togetherTop, item.Key)
            If score > 0 Then suggestions.Add(Tuple.Create(item.Key, item.Value, score))
        Next
        suggestions.Sort(Function(a, b) b.Item3.CompareTo(a.Item3))
        Return suggestions
    End Function

    Private Sub CountSale(ByVal counts As Dictionary(Of String, Double), ByVal itemId As String)
        Dim count As Double = 0
        counts.TryGetValue(itemId, count)
        counts(itemId) = count + 1
    End Sub

    Private Function TopCount(ByVal counts As Dictionary(Of String, Double)) As Double
        If counts.Count = 0 Then Return 0
        Return counts.Values.Max()
    End Function

    ''' <summary>
    ''' The item's count divided by the highest count, so between 0 and 1.
    ''' </summary>
    Private Function Share(ByVal counts As Dictionary(Of String, Double), ByVal topCount As Double, ByVal itemId As String) As Double
        Dim count As Double = 0
        If Not counts.TryGetValue(itemId, count) Then Return 0
        Return count / topCount
    End Function
End Module
