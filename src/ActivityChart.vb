' Builds a DevExpress line chart of daily sales, purchases, expenses and received payments over a
' trailing window of days, and places it in a caller's panel. DrawChartAsync picks which series to
' show from a type string, runs the matching getters on worker threads and turns each returned
' date/value list into chart points. Each getter queries one table of the SQL Server Compact
' database through its own connection, grouped by date, and pads every day of the window with
' zero. All getters read the shared DayOffset field to set the window, so changing it affects
' every series drawn after the change.
Imports System.Data.SqlServerCe

Friend Module ActivityChart
    Private com As SqlCeConnection = New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Connection string used by every getter. Each call opens its own connection from it, so the
    ''' getters that run at the same time never share a connection object.
    ''' </summary>
    Private strConnection As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Start of the window, in days relative to today, read by every getter. At -30 the window
    ''' spans 31 calendar days, from today-30 through today. A positive value puts the start after
    ''' today, so the query matches nothing, the fill loop never runs, and every getter returns an
    ''' empty list.
    ''' </summary>
    Public DayOffset As Integer = -30
    ''' <summary>
    ''' Returns no task, so callers cannot await it, and it handles its own exceptions. When it is
    ''' called from the UI thread, the code after each Await resumes on that thread, and the panel
    ''' changes at the end need that thread. The value of ty must exactly match one of the Case
    ''' strings to add a series.
    ''' </summary>
    Public Async Sub DrawChartAsync(ByVal pn As Panel, ty As String)
        Dim chartControl As DevExpress.XtraCharts.ChartControl
        Dim saleSeries As DevExpress.XtraCharts.Series
        Dim purchaseSeries As DevExpress.XtraCharts.Series
        Dim expenseSeries As DevExpress.XtraCharts.Series
        Dim addAmountSeries As DevExpress.XtraCharts.Series
        ' Starting these as empty lists means a series whose getter is never run in the chosen
        ' Case stays empty rather than Nothing.
        Dim SaleData As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))
        Dim PurchaseData As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))
        Dim Received As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))
        Dim Expenses As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))

        Try
            chartControl = New DevExpress.XtraCharts.ChartControl()
            chartControl.BackColor = Color.FromArgb(240, 243, 244)
            chartControl.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False

            ' All four series are always created, and later all four are styled. Only the ones
            ' added in the chosen Case appear on the chart.
            saleSeries = New DevExpress.XtraCharts.Series("Sale", DevExpress.XtraCharts.ViewType.Line)
            purchaseSeries = New DevExpress.XtraCharts.Series("Purchase", DevExpress.XtraCharts.ViewType.Line)
            expenseSeries = New DevExpress.XtraCharts.Series("Expense", DevExpress.XtraCharts.ViewType.Line)
            addAmountSeries = New DevExpress.XtraCharts.Series("Amount Received", DevExpress.XtraCharts.ViewType.Line)

            Select Case ty
                Case "All"
                    ' The four getters run in parallel on thread-pool threads and write into the
                    ' captured locals. The locals are read only after WhenAll completes, so every
                    ' assignment has finished by then. If any getter throws, the Await rethrows
                    ' and control goes to the Catch.
                    Await Task.WhenAll(
                        {Task.Run(Sub() SaleData = GetSalesSummaries()),
                         Task.Run(Sub() PurchaseData = GetPurchaseSummaries()),
                         Task.Run(Sub() Expenses = GetTotalExpenses()),
                         Task.Run(Sub() Received = GetReceivedAmounts())})

                    ' A series with no data is still added to the chart, just with no points. This
                    ' keeps the series order fixed as Sale, Purchase, Expense, Amount Received.
                    If SaleData IsNot Nothing AndAlso SaleData.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In SaleData
                            saleSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(saleSeries)
                    With saleSeries
                        .Label.TextPattern = "{V:n2}"
                        ' With several lines shown, the crosshair labels each value with its
                        ' series name ({S}). The single-series cases below use the date instead.
                        .CrosshairLabelPattern = "{S} : {V:n2}"
                    End With

                    If PurchaseData IsNot Nothing AndAlso PurchaseData.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In PurchaseData
                            purchaseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(purchaseSeries)
                    With purchaseSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{S} : {V:n2}"
                    End With

                    If Expenses IsNot Nothing AndAlso Expenses.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In Expenses
                            expenseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(expenseSeries)
                    With expenseSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{S} : {V:n2}"
                    End With

                    If Received IsNot Nothing AndAlso Received.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In Received
                            addAmountSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(addAmountSeries)
                    With addAmountSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{S} : {V:n2}"
                    End With

                Case "Sale"
                    ' Wrapping a single task in WhenAll is the same as awaiting it directly. The
                    ' query still runs off the UI thread.
                    Await Task.WhenAll({Task.Run(Sub() SaleData = GetSalesSummaries())})
                    If SaleData IsNot Nothing AndAlso SaleData.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In SaleData
                            saleSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(saleSeries)
                    With saleSeries
                        .Label.TextPattern = "{V:n2}"
                        ' Only one line is visible here, so the crosshair shows the point's date
                        ' in day, short month and two-digit year form, followed by the value.
                        .CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"
                    End With

                Case "Purchase"
                    Await Task.WhenAll({Task.Run(Sub() PurchaseData = GetPurchaseSummaries())})
                    If PurchaseData IsNot Nothing AndAlso PurchaseData.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In PurchaseData
                            purchaseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(purchaseSeries)
                    With purchaseSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"
                    End With

                Case "Expense"
                    Await Task.WhenAll({Task.Run(Sub() Expenses = GetTotalExpenses())})
                    If Expenses IsNot Nothing AndAlso Expenses.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In Expenses
                            expenseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(expenseSeries)
                    With expenseSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"
                    End With

                Case "Amount Received"
                    Await Task.WhenAll({Task.Run(Sub() Received = GetReceivedAmounts())})
                    If Received IsNot Nothing AndAlso Received.Any() Then
                        For Each data As KeyValuePair(Of Date, Double) In Received
                            addAmountSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(data.Key, New Double() {data.Value}))
                        Next
                    End If
                    chartControl.Series.Add(addAmountSeries)
                    With addAmountSeries
                        .Label.TextPattern = "{V:n2}"
                        .CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"
                    End With
            End Select

            ' Casting the diagram to XYDiagram assumes the chart was given XY-type series, which
            ' the Line series above are. MeasureUnit Day groups arguments into whole days.
            Dim axisX As DevExpress.XtraCharts.AxisX = (CType(chartControl.Diagram, DevExpress.XtraCharts.XYDiagram)).AxisX
            axisX.DateTimeScaleOptions.MeasureUnit = DevExpress.XtraCharts.DateTimeMeasureUnit.Day
            ' Grid lines and axis labels fall on week boundaries, while points stay at daily
            ' resolution.
            axisX.DateTimeScaleOptions.GridAlignment = DevExpress.XtraCharts.DateTimeGridAlignment.Week
            axisX.Label.TextPattern = "{A:dd MMM yy}"

            Dim axisY As DevExpress.XtraCharts.AxisY = (CType(chartControl.Diagram, DevExpress.XtraCharts.XYDiagram)).AxisY
            axisY.Title.Text = "Amount"
            ' Axis labels are rounded to whole numbers (n0), whereas point labels and crosshair
            ' values show two decimals (n2).
            axisY.Label.TextPattern = "{V:n0}"
            axisY.Title.Visibility = DevExpress.Utils.DefaultBoolean.False

            ' Only the sale series view gets the slide-in point animation below. The other three
            ' views keep their default animation settings.
            Dim view As DevExpress.XtraCharts.LineSeriesView = CType(saleSeries.View, DevExpress.XtraCharts.LineSeriesView)

            ' OnLoad makes the animation play when the chart first loads. The explicit Animate
            ' call after the chart is added to the panel plays it again.
            chartControl.AnimationStartMode = DevExpress.XtraCharts.ChartAnimationMode.OnLoad
            If chartControl IsNot Nothing Then
                Dim aniView As New DevExpress.XtraCharts.XYMarkerSlideAnimation()
                aniView.PointOrder = DevExpress.XtraCharts.PointAnimationOrder.Normal
                aniView.Enabled = True
                view.SeriesPointAnimation = aniView
            End If
            ' The legend is hidden, so these marker shapes and dash styles are what tell the lines
            ' apart. Sale uses triangles with a dashed line, Purchase diamonds with a solid line,
            ' Expense pentagons with dash-dot, and Received plus signs with dots.
            CType(saleSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
            CType(saleSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Triangle
            CType(saleSeries.View, DevExpress.XtraCharts.LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash

            CType(purchaseSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
            CType(purchaseSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Diamond
            CType(purchaseSeries.View, DevExpress.XtraCharts.LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Solid

            CType(expenseSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
            CType(expenseSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Pentagon
            CType(expenseSeries.View, DevExpress.XtraCharts.LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.DashDot

            CType(addAmountSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
            CType(addAmountSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Plus
            CType(addAmountSeries.View, DevExpress.XtraCharts.LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dot

            ' Lets the user zoom along the date axis only. The amount axis keeps its automatic
            ' range.
            CType(chartControl.Diagram, DevExpress.XtraCharts.XYDiagram2D).EnableAxisXZooming = True
            chartControl.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False

            ' A title is created with text but hidden. Setting its Visibility is enough to show
            ' it.
            chartControl.Titles.Add(New DevExpress.XtraCharts.ChartTitle())
            chartControl.Titles(0).Text = "Activity Chart"
            chartControl.Titles(0).Visibility = DevExpress.Utils.DefaultBoolean.False

            chartControl.Dock = DockStyle.Fill
            ' The panel is cleared only after the whole chart is built. An exception anywhere
            ' above leaves the panel's previous content in place.
            pn.Controls.Clear()
            pn.Controls.Add(chartControl)

            chartControl.Animate()

        Catch ex As Exception
            ' Every exception, whether from a query, a cast or the chart, ends here and shows the
            ' same busy warning. Nothing is rethrown or logged.
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Daily totals of SaleInvoices rows not marked deleted, one entry per day from today+DayOffset
    ''' through today. Days with no sales get 0.
    ''' </summary>
    Public Function GetSalesSummaries() As List(Of KeyValuePair(Of Date, Double))
        Dim stat, sqlQuery As String
        Dim adp As SqlCeDataReader
        Dim dates As DateTime
        Dim ds As Dictionary(Of DateTime, Double)
        Dim dt As DateTime
        Dim TotalAmount As Double
        Dim List As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()

        ' The lower bound is strict and the upper bound is inclusive. A TranDate exactly at the
        ' window's first midnight is excluded, and one exactly at today's midnight is included.
        ' GROUP BY TranDate groups by the full stored value, so any time part splits a day into
        ' separate rows.
        stat = "SELECT TranDate, SUM(TotalAmount) AS TotalAmount FROM SaleInvoices WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate GROUP BY TranDate"
        sqlQuery = stat
        Using con As New SqlCeConnection(strConnection)
            Using cmd = New SqlCeCommand(sqlQuery, con)
                ' Both bounds are Now.Date values, meaning today at midnight, shifted by DayOffset
                ' for the lower bound.
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(DayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cmd.Connection.Open()
                adp = cmd.ExecuteReader()
                Using (adp)
                    ds = New Dictionary(Of Date, Double)
                    Do While adp.Read()
                        dates = Convert.ToDateTime(adp.Item("TranDate"))
                        TotalAmount = Convert.ToDouble(adp.Item("TotalAmount"))
                        ds(dates) = TotalAmount
                    Loop
                    ' Fills every day of the window missing from the query with 0. With DayOffset
                    ' -2 and only today's row returned, it adds today-2 and today-1 as zeros. Keys
                    ' match only when the stored date has no time part.
                    dt = Now.Date.AddDays(DayOffset)
                    Dim toMaxDate As Date = Now.Date
                    While (dt <= toMaxDate)
                        If (Not ds.ContainsKey(dt)) Then
                            ds(dt) = 0
                        End If
                        dt = dt.AddDays(1)
                    End While
                    ' The list holds the query's rows first, then the zero-filled days in
                    ' ascending order. The chart places each point by its date argument.
                    For Each p As KeyValuePair(Of DateTime, Double) In ds
                        List.Add(New KeyValuePair(Of DateTime, Double)(p.Key, p.Value))
                    Next
                End Using

            End Using
        End Using

        Return List

    End Function
    ''' <summary>
    ''' Same shape as GetSalesSummaries, but over ProductPurchases keyed by PurchaseDate, giving
    ''' daily totals with zeros for empty days.
    ''' </summary>
    Public Function GetPurchaseSummaries() As List(Of KeyValuePair(Of Date, Double))
        Dim stat, sqlQuery As String
        Dim adp As SqlCeDataReader
        Dim dates As DateTime
        Dim ds As Dictionary(Of DateTime, Double)
        Dim dt As DateTime
        Dim TotalAmount As Double
        Dim List As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()

        ' The same strict-lower, inclusive-upper window, applied to PurchaseDate instead of
        ' TranDate.
        stat = "SELECT PurchaseDate, SUM(TotalAmount) AS TotalAmount FROM ProductPurchases WHERE Deleted = 0 AND PurchaseDate > @FromDate AND PurchaseDate <= @ToDate GROUP BY PurchaseDate"
        sqlQuery = stat
        Using con As New SqlCeConnection(strConnection)
            Using cmd = New SqlCeCommand(sqlQuery, con)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(DayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cmd.Connection.Open()
                adp = cmd.ExecuteReader()
                Using (adp)
                    ds = New Dictionary(Of Date, Double)
                    Do While adp.Read()
                        dates = Convert.ToDateTime(adp.Item("PurchaseDate"))
                        TotalAmount = Convert.ToDouble(adp.Item("TotalAmount"))
                        ds(dates) = TotalAmount
                    Loop
                    dt = Now.Date.AddDays(DayOffset)
                    Dim toMaxDate As Date = Now.Date
                    While (dt <= toMaxDate)
                        If (Not ds.ContainsKey(dt)) Then
                            ds(dt) = 0
                        End If
                        dt = dt.AddDays(1)
                    End While

                    For Each p As KeyValuePair(Of DateTime, Double) In ds
                        List.Add(New KeyValuePair(Of DateTime, Double)(p.Key, p.Value))
                    Next
                End Using

            End Using
        End Using

        Return List
    End Function

    ''' <summary>
    ''' Daily sums of the Amount column in ExpenseRegister, aliased as TotalAmount so the reader
    ''' code matches the other getters. Days with nothing recorded get 0. Used only through
    ''' GetTotalExpenses.
    ''' </summary>
    Public Function GetExpenseSummaries() As List(Of KeyValuePair(Of Date, Double))
        Dim stat, sqlQuery As String
        Dim adp As SqlCeDataReader
        Dim dates As DateTime
        Dim ds As Dictionary(Of DateTime, Double)
        Dim dt As DateTime
        Dim TotalAmount As Double
        Dim List As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()

        stat = "SELECT TranDate, SUM(Amount) AS TotalAmount FROM ExpenseRegister WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate GROUP BY TranDate"
        sqlQuery = stat
        Using con As New SqlCeConnection(strConnection)
            Using cmd = New SqlCeCommand(sqlQuery, con)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(DayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cmd.Connection.Open()
                adp = cmd.ExecuteReader()
                Using (adp)
                    ds = New Dictionary(Of Date, Double)
                    Do While adp.Read()
                        dates = Convert.ToDateTime(adp.Item("TranDate"))
                        TotalAmount = Convert.ToDouble(adp.Item("TotalAmount"))
                        ds(dates) = TotalAmount
                    Loop
                    dt = Now.Date.AddDays(DayOffset)
                    Dim toMaxDate As Date = Now.Date
                    While (dt <= toMaxDate)
                        If (Not ds.ContainsKey(dt)) Then
                            ds(dt) = 0
                        End If
                        dt = dt.AddDays(1)
                    End While
                    For Each p As KeyValuePair(Of DateTime, Double) In ds
                        List.Add(New KeyValuePair(Of DateTime, Double)(p.Key, p.Value))
                    Next
                End Using

            End Using
        End Using

        Return List
    End Function

    ''' <summary>
    ''' Daily TotalAmount sums from IndirectExpenses over the same window with zero fill. Used only
    ''' through GetTotalExpenses, which adds these to the ExpenseRegister totals.
    ''' </summary>
    Public Function GetIndirectExpenseSummaries() As List(Of KeyValuePair(Of Date, Double))
        Dim stat, sqlQuery As String
        Dim adp As SqlCeDataReader
        Dim dates As DateTime
        Dim ds As Dictionary(Of DateTime, Double)
        Dim dt As DateTime
        Dim TotalAmount As Double
        Dim List As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()

        stat = "SELECT TranDate, SUM(TotalAmount) AS TotalAmount FROM IndirectExpenses WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate GROUP BY TranDate"
        sqlQuery = stat
        Using con As New SqlCeConnection(strConnection)
            Using cmd = New SqlCeCommand(sqlQuery, con)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(DayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cmd.Connection.Open()
                adp = cmd.ExecuteReader()
                Using (adp)
                    ds = New Dictionary(Of Date, Double)
                    Do While adp.Read()
                        dates = Convert.ToDateTime(adp.Item("TranDate"))
                        TotalAmount = Convert.ToDouble(adp.Item("TotalAmount"))
                        ds(dates) = TotalAmount
                    Loop
                    dt = Now.Date.AddDays(DayOffset)
                    Dim toMaxDate As Date = Now.Date
                    While (dt <= toMaxDate)
                        If (Not ds.ContainsKey(dt)) Then
                            ds(dt) = 0
                        End If
                        dt = dt.AddDays(1)
                    End While
                    For Each p As KeyValuePair(Of DateTime, Double) In ds
                        List.Add(New KeyValuePair(Of DateTime, Double)(p.Key, p.Value))
                    Next
                End Using

            End Using
        End Using

        Return List
    End Function

    ''' <summary>
    ''' Adds the two expense sources day by day into one series. The two queries run one after the
    ''' other on the calling thread, which is a worker thread when called from DrawChartAsync.
    ''' </summary>
    Public Function GetTotalExpenses() As List(Of KeyValuePair(Of Date, Double))
        Dim data As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()
        Dim expensedata As List(Of KeyValuePair(Of Date, Double)) = GetExpenseSummaries()
        Dim indirectdata As List(Of KeyValuePair(Of Date, Double)) = GetIndirectExpenseSummaries()

        Dim expenseDict As Dictionary(Of Date, Double) = New Dictionary(Of Date, Double)
        Dim indirectDict As Dictionary(Of Date, Double) = New Dictionary(Of Date, Double)

        ' Indexing by date makes the merge independent of each list's order. A date appearing
        ' twice in a list keeps its last value.
        For Each dt As KeyValuePair(Of Date, Double) In expensedata
            expenseDict(dt.Key) = dt.Value
        Next
        For Each dt As KeyValuePair(Of Date, Double) In indirectdata
            indirectDict(dt.Key) = dt.Value
        Next

        ' Walks the window in ascending order, so the result always has exactly 1 - DayOffset
        ' entries (31 for -30), sorted by date. Source keys that are not midnight dates inside the
        ' window are dropped.
        Dim fromDate As Date = Now.Date.AddDays(DayOffset)
        Dim toDate As Date = Now.Date
        While (fromDate <= toDate)

            Dim expVal As Double
            If (expenseDict.ContainsKey(fromDate)) Then
                expVal = expenseDict.Item(fromDate)
            Else
                expVal = 0
            End If

            Dim indVal As Double
            If (indirectDict.ContainsKey(fromDate)) Then
                indVal = indirectDict.Item(fromDate)
            Else
                indVal = 0
            End If

            ' A missing day counts as 0 from either source. For example, 120 from ExpenseRegister
            ' and 30 from IndirectExpenses on the same day give a point of 150.
            Dim sum As Double = expVal + indVal
            data.Add(New KeyValuePair(Of Date, Double)(fromDate, sum))

            fromDate = fromDate.AddDays(1)
        End While

        Return data

    End Function

    ''' <summary>
    ''' Daily totals of money received, drawn from PaymentRegister and zero-filled over the same
    ''' window as the other getters.
    ''' </summary>
    Public Function GetReceivedAmounts() As List(Of KeyValuePair(Of Date, Double))
        Dim stat, sqlQuery As String
        Dim adp As SqlCeDataReader
        Dim dates As DateTime
        Dim ds As Dictionary(Of DateTime, Double)
        Dim dt As DateTime
        Dim TotalAmount As Double
        Dim List As List(Of KeyValuePair(Of Date, Double)) = New List(Of KeyValuePair(Of Date, Double))()

        ' Counts only non-deleted payments whose AccountType is SALE or CLIENT and that have no
        ' ReturnTranId. Rows linked to a return are left out of the received total.
        stat = "SELECT TranDate, SUM(Amount) AS TotalAmount FROM PaymentRegister WHERE (AccountType = 'SALE' or AccountType = 'CLIENT') and Deleted = 0 and TranDate > @FromDate and TranDate <= @ToDate and ReturnTranId IS NULL GROUP BY TranDate"
        sqlQuery = stat
        Using con As New SqlCeConnection(strConnection)
            Using cmd = New SqlCeCommand(sqlQuery, con)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(DayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cmd.Connection.Open()
                adp = cmd.ExecuteReader()
                Using (adp)
                    ds = New Dictionary(Of Date, Double)
                    Do While adp.Read()
                        dates = Convert.ToDateTime(adp.Item("TranDate"))
                        TotalAmount = Convert.ToDouble(adp.Item("TotalAmount"))
                        ds(dates) = TotalAmount
                    Loop
                    dt = Now.Date.AddDays(DayOffset)
                    Dim toMaxDate As Date = Now.Date
                    While (dt <= toMaxDate)
                        If (Not ds.ContainsKey(dt)) Then
                            ds(dt) = 0
                        End If
                        dt = dt.AddDays(1)
                    End While
                    For Each p As KeyValuePair(Of DateTime, Double) In ds
                        List.Add(New KeyValuePair(Of DateTime, Double)(p.Key, p.Value))
                    Next
                End Using

            End Using
        End Using

        Return List
    End Function

End Module
