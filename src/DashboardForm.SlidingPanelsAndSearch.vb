' Counts low-stock products, slides two side forms in and out on timer ticks, and sends the
' dashboard keyword search to the matching list or search form. The low-stock count reads every
' qualifying product and every register movement, then matches them in memory and stores the
' result in _lowStockMessage. Each slide toggle places its form and starts a timer. The tick
' handler then moves the form 30 pixels per tick until it has travelled 360, stops the timer and
' flips the open flag. Searches set the shared DocumentType and DocumentNumber, then show the
' target form owned by the dashboard.
Imports System.Data.SqlServerCe

Partial Public Class DashboardForm
    Inherits Form

    Private Sub RefreshLowStockCount()
        ' PagePair is reused as a holder: LinkName carries the product Id as text and PageName
        ' carries its reorder level as text.
        Dim products As New List(Of PagePair)
        Dim reorderLevel As String = String.Empty
        Dim query As String = "Select Id, ReorderingLevel from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0 and Not ReorderingLevel is null Order By Id ASC"
        Using productConnection As New SqlCeConnection(_connectionString)
            productConnection.Open()
            Using productCommand As New SqlCeCommand(query, productConnection)
                ' Only rows whose Type is "Product" are read, so other item types never count
                ' toward the total.
                productCommand.Parameters.AddWithValue("Type", "Product")
                Using productReader As SqlCeDataReader = productCommand.ExecuteReader
                    While productReader.Read
                        ' The query already drops null ReorderingLevel rows, so the empty-string
                        ' branch only guards the read. An empty level later gives Val("") = 0.
                        If productReader("ReorderingLevel") IsNot DBNull.Value Then
                            reorderLevel = productReader("ReorderingLevel").ToString
                        Else
                            reorderLevel = ""
                        End If
                        Dim product As New PagePair
                        product.LinkName = productReader("Id").ToString
                        product.PageName = reorderLevel
                        products.Add(product)
                    End While
                End Using
            End Using
        End Using
        Dim movements As New List(Of AmountSummary)
        ' Assigning Nothing to a Decimal gives 0, so a null DrQty or CrQty adds nothing to the
        ' sums below.
        Dim crQty As Decimal = Nothing
        Dim drQty As Decimal = Nothing
        query = "Select ItemId, DrQty, CrQty from ItemRegister WHERE Deleted = 0 ORDER BY Id DESC"
        Using registerConnection As New SqlCeConnection(_connectionString)
            registerConnection.Open()
            Using registerCommand As New SqlCeCommand(query, registerConnection)
                Using registerReader As SqlCeDataReader = registerCommand.ExecuteReader
                    While registerReader.Read
                        If registerReader("DrQty") IsNot DBNull.Value Then
                            ' Val takes the leading numeric part of the value's text, so a
                            ' non-numeric quantity becomes 0 instead of throwing.
                            drQty = CDec(Val(registerReader("DrQty")))
                        Else
                            drQty = Nothing
                        End If
                        If registerReader("CrQty") IsNot DBNull.Value Then
                            crQty = CDec(Val(registerReader("CrQty")))
                        Else
                            crQty = Nothing
                        End If
                        ' AmountSummary is reused as a holder: DisplayName is the ItemId as text,
                        ' Subtotal the debit quantity and TaxTotal the credit quantity.
                        Dim movement As New AmountSummary
                        movement.DisplayName = registerReader("ItemId").ToString
                        movement.Subtotal = drQty
                        movement.TaxTotal = crQty
                        movements.Add(movement)
                    End While
                End Using
            End Using
        End Using
        Dim totalDr As Decimal = Nothing
        Dim totalCr As Decimal = Nothing
        Dim stockBalance As Decimal = Nothing
        Dim lowStockCount As Integer = 0
        ' Nested loop over every product and every movement, so the work grows with products ×
        ' movements.
        For Each product In products
            ' Reset for each product so one product's sums do not carry into the next.
            totalDr = Nothing
            totalCr = Nothing
            For Each movement In movements
                ' Ids are compared as text, matching the ToString values stored above.
                If movement.DisplayName = product.LinkName Then
                    totalDr += movement.Subtotal
                    totalCr += movement.TaxTotal
                End If
            Next
            ' Balance is credit minus debit: Cr 50 and Dr 42 give 8, and a reorder level of 10
            ' counts the item because 10 >= 8. A product with no movements has balance 0, so it
            ' counts whenever its level is 0 or more.
            stockBalance = totalCr - totalDr
            If Val(product.PageName) >= stockBalance Then
                lowStockCount += 1
            End If
        Next
        ' The text is only stored here; this method does not display it.
        _lowStockMessage = "Low Stock Items : " & lowStockCount
        products.Clear()
        movements.Clear()
    End Sub

    Private Sub OnFirstPanelButtonClick(sender As Object, e As EventArgs) Handles ImageViewReminders.Click
        TogglePanel()
    End Sub

    ''' <summary>
    ''' Opening shows the form at _firstPanelBaseX, y 93, sized to the dashboard height minus 64.
    ''' Closing sets _firstPanelX and _firstPanelSlide to where an opening ends (base − 360 and
    ''' 360), so the tick handler can count back down.
    ''' </summary>
    Public Sub TogglePanel()
        If _firstPanelOpen = False Then
            ' The button stays disabled until the tick handler finishes, so a second click cannot
            ' reverse a slide halfway.
            ImageViewReminders.Enabled = False
            Dim startLocation As New Point(_firstPanelBaseX, 93)
            ReminderViewForm.Show(Me)
            _firstPanelX = _firstPanelBaseX
            ReminderViewForm.Location = startLocation
            ReminderViewForm.Height = Me.Height - 64
            ReminderViewTimer.Enabled = True
        Else
            ImageViewReminders.Enabled = False
            _firstPanelX = _firstPanelBaseX - 360
            _firstPanelSlide = 360
            ReminderViewTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opening moves the form left from base to base − 360 in 12 ticks of 30. It stops when
    ''' _firstPanelSlide equals 360, so it relies on the slide starting at 0. A full close leaves it
    ''' at exactly 0 because 360 is a multiple of 30.
    ''' </summary>
    Private Sub AnimateFirstPanel(sender As Object, e As EventArgs) Handles ReminderViewTimer.Tick
        If _firstPanelOpen = False Then
            _firstPanelX -= 30
            Dim openingLocation As New Point(_firstPanelX, 93)
            ReminderViewForm.Location = openingLocation
            _firstPanelSlide += 30
            If _firstPanelSlide = 360 Then
                ReminderViewTimer.Enabled = False
                _firstPanelOpen = True
                ImageViewReminders.Enabled = True
            End If
        Else
            _firstPanelX += 30
            Dim closingLocation As New Point(_firstPanelX, 93)
            ReminderViewForm.Location = closingLocation
            _firstPanelSlide -= 30
            If _firstPanelSlide <= 0 Then
                ReminderViewTimer.Enabled = False
                _firstPanelOpen = False
                ' The form is closed, not hidden, so the next opening calls Show again.
                ReminderViewForm.Close()
                ImageViewReminders.Enabled = True
            End If
        End If
    End Sub

    Private Sub OnSecondPanelButtonClick(sender As Object, e As EventArgs) Handles OneClickImage.Click
        ToggleSecondPanel()
    End Sub

    ''' <summary>
    ''' Same slide scheme as the first panel. _primaryScreenWidth is the start X, _rowsDeleted
    ''' tracks the current X, _rowsUpdated the distance travelled and _isMaximized the open flag.
    ''' </summary>
    Friend Sub ToggleSecondPanel()
        If _isMaximized = False Then
            OneClickImage.Enabled = False
            Dim startLocation As New Point(_primaryScreenWidth, 93)
            QuickSaleForm.Show(Me)
            _rowsDeleted = _primaryScreenWidth
            QuickSaleForm.Location = startLocation
            QuickSaleForm.Height = Me.Height - 64
            OneClickTimer.Enabled = True
        Else
            OneClickImage.Enabled = False
            _rowsDeleted = _primaryScreenWidth - 360
            _rowsUpdated = 360
            OneClickTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves 30 pixels per tick. Opening stops at exactly 360 travelled; closing stops once the
    ''' distance reaches 0 or less and then closes the form.
    ''' </summary>
    Private Sub AnimateSecondPanel(sender As Object, e As EventArgs) Handles OneClickTimer.Tick
        If _isMaximized = False Then
            _rowsDeleted -= 30
            Dim openingLocation As New Point(_rowsDeleted, 93)
            QuickSaleForm.Location = openingLocation
            _rowsUpdated += 30
            If _rowsUpdated = 360 Then
                OneClickTimer.Enabled = False
                _isMaximized = True
                OneClickImage.Enabled = True
            End If
        Else
            _rowsDeleted += 30
            Dim closingLocation As New Point(_rowsDeleted, 93)
            QuickSaleForm.Location = closingLocation
            _rowsUpdated -= 30
            If _rowsUpdated <= 0 Then
                OneClickTimer.Enabled = False
                _isMaximized = False
                QuickSaleForm.Close()
                OneClickImage.Enabled = True
            End If
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles _btnsearch.Click
        ' Both charts are redrawn on every search click, before the keyword is checked, so a blank
        ' search still refreshes them.
        InvoiceChartReport.BuildInvoiceChart(InsightsChartPanel)
        ActivityChart.DrawChartAsync(RecentActivityPanel, RecentActivityTypeComboBox.SelectedItem.ToString)
        If Trim(_txtkeyword.Text) = "" Then Exit Sub
        Select Case SearchTypeComboBox.SelectedItem.ToString
            Case "Search in Invoice"
                ' Without view rights the click simply ends, with no message.
                If UserRights.IsAllowed("invoice", "View") = False Then Exit Sub
                ' A Restaurant business type opens SaleHistoryForm instead of InvoiceListForm for
                ' invoice searches.
                If BusinessType = "Restaurant" Then
                    ' If the target form is already visible, the click ends before DocumentType,
                    ' DocumentNumber or the keyword box are touched.
                    If SaleHistoryForm.Visible = True Then Exit Sub
                    ' DocumentType and DocumentNumber are set and the box is cleared before the list
                    ' form is shown.
                    DocumentType = "Dashboard Search"
                    DocumentNumber = Trim(_txtkeyword.Text)
                    _txtkeyword.Text = ""
                    SaleHistoryForm.Show(Me)
                Else
                    If InvoiceListForm.Visible = True Then Exit Sub
                    DocumentType = "Dashboard Search"
                    DocumentNumber = Trim(_txtkeyword.Text)
                    _txtkeyword.Text = ""
                    InvoiceListForm.Show(Me)
                End If
            Case "Search in Customer"
                If UserRights.IsAllowed("customer", "View") = False Then Exit Sub
                If SearchCustomersForm.Visible = True Then Exit Sub
                DocumentType = "Dashboard Search"
                DocumentNumber = Trim(_txtkeyword.Text)
                _txtkeyword.Text = ""
                SearchCustomersForm.Show(Me)
            Case "Search in Supplier"
                If UserRights.IsAllowed("supplier", "View") = False Then Exit Sub
                If SupplierSearchForm.Visible = True Then Exit Sub
                DocumentType = "Dashboard Search"
                DocumentNumber = Trim(_txtkeyword.Text)
                _txtkeyword.Text = ""
                SupplierSearchForm.Show(Me)
            Case "Search in Tag"
                If SerialSearchForm.Visible = True Then Exit Sub
                DocumentType = "Dashboard Search"
                DocumentNumber = Trim(_txtkeyword.Text)
                _txtkeyword.Text = ""
                SerialSearchForm.Show(Me)
            Case "Search in Stock"
                If PriceSearchForm.Visible = True Then Exit Sub
                DocumentType = "Dashboard Search"
                DocumentNumber = Trim(_txtkeyword.Text)
                _txtkeyword.Text = ""
                PriceSearchForm.Show(Me)
            Case Else
                MessageBox.Show("Invalid selection.")
        End Select
    End Sub

    ''' <summary>
    ''' Enter runs the same path as clicking the search button.
    ''' </summary>
    Private Sub SearchBox_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtkeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            _btnsearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Sets the placeholder hint for the chosen search type.
    ''' </summary>
    Private Sub SearchType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SearchTypeComboBox.SelectedIndexChanged
        Select Case SearchTypeComboBox.SelectedItem.ToString
            Case "Search in Invoice"
                _lblmask.Text = "Invoice No or Customer Name or Mobile No"
            Case "Search in Customer"
                _lblmask.Text = "Customer Name or Contact No"
            Case "Search in Supplier"
                _lblmask.Text = "Supplier Name or Contact No"
            Case "Search in Tag"
                ' The tag hint follows Defaults.SerialLabel. Any value other than the three listed
                ' shows "Serial Number".
                Select Case Defaults.SerialLabel
                    Case "Part No"
                        _lblmask.Text = "Part Number"
                    Case "Barcode"
                        _lblmask.Text = "Barcode"
                    Case "Batch No"
                        _lblmask.Text = "Batch Number"
                    Case Else
                        _lblmask.Text = "Serial Number"
                End Select
            Case "Search in Stock"
                _lblmask.Text = "Item Name or Item Code"
            Case Else
                MessageBox.Show("Invalid Selection.")
        End Select
    End Sub

    ''' <summary>
    ''' The hint label sits over the keyword box as a placeholder, so clicking it hides it and moves
    ''' focus into the box.
    ''' </summary>
    Private Sub HideSearchHintOnFocus(sender As Object, e As EventArgs) Handles _lblmask.Click
        _lblmask.Visible = False
        _txtkeyword.Focus()
    End Sub

    Private Sub ShowSearchHintWhenEmpty(sender As Object, e As EventArgs) Handles _txtkeyword.Leave
        ' The hint returns only when the box is left empty, so typed text stays uncovered.
        If _txtkeyword.Text.Length = 0 Then _lblmask.Visible = True
    End Sub

    Private Sub HideSearchHint(sender As Object, e As EventArgs) Handles _txtkeyword.GotFocus
        _lblmask.Visible = False
    End Sub

    Private Sub AddReminderButton_Click(sender As Object, e As EventArgs) Handles AddReminderButton.Click
        ' Both values are cleared before the reminder dialog opens, so values left by an earlier
        ' dashboard search are not still set while it is open.
        DocumentType = String.Empty
        DocumentNumber = String.Empty
        ' The dialog is modal, and Using disposes it once it closes.
        Using reminderDialog As New ReminderForm
            reminderDialog.ShowDialog()
        End Using
    End Sub

End Class
