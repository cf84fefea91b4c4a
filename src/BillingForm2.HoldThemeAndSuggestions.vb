' Runs part of a billing form: a footer showing item and quantity totals, print options loaded
' from settings, a discount box that accepts only money-style input, keyboard-wedge barcode
' capture, a single hold slot for the current cart, a light/dark colour scheme, and up to three
' product suggestions. The suggestions follow a fixed path: StartSuggestionSearch captures the
' mobile text and hides the buttons, SearchSuggestions fills _draftTable on the background worker,
' ShowSuggestions labels the buttons, and AddSuggestionToCart prices a picked item and adds it.
' Hold and unhold share the _held fields and LstHold fields, which stay filled only while a cart
' is parked.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class BillingForm2
    Inherits Form

    Dim DbNm As String
    Friend dtItms As DataTable, CurTrnTyp As String
    Dim NgtMdF As Boolean
    Dim DscA As Decimal
    Dim CstSchIdx As String
    Dim SerPrtKyDt As Date
    Dim SerPrtKyPrsAl As List(Of Char)
    ''' <summary>
    ''' True while a cart is parked in the hold slot; ToggleHoldItems uses it to choose between hold
    ''' and unhold.
    ''' </summary>
    Dim LstHoldCstFlg As Boolean
    ''' <summary>
    ''' Discount box text saved at hold time and written back on unhold.
    ''' </summary>
    Dim LstHoldEmp As String

    ''' <summary>
    ''' Quantities are summed with Val, so a blank or non-numeric Qty counts as zero.
    ''' </summary>
    Private Sub RefreshItemSummary()
        Dim IvQty As Decimal = 0
        For Each r As DataRow In ParticularsTable.Rows
            IvQty = IvQty + Val(r("Qty"))
        Next
        ' A whole total is shown without decimals and a fractional one with two. Both use Indian
        ' digit grouping, so 123456 shows as "1,23,456" and 2.5 shows as "2.50". CInt rounds 2.5
        ' to 2, so the comparison fails and the N2 branch is taken.
        If IvQty = CInt(IvQty) Then
            TotalQtyLabel.Text = "Items: " & ParticularsTable.Rows.Count & "    " & "Qty.: " + IvQty.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        Else
            TotalQtyLabel.Text = "Items: " & ParticularsTable.Rows.Count & "    " & "Qty.: " + IvQty.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub
    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Print options are read before suggestions are requested, and the suggestion search
        ' starts only when the dashboard ShowEwayBill default is on.
        LoadPrintSettings()
        If Defaults.ShowEwayBill = True Then
            StartSuggestionSearch()
        End If
    End Sub
    Private Sub LoadPrintSettings()
        ' Opens and closes the shared connection itself, so the connection must be closed on
        ' entry.
        _connection.Open()
        Dim sql As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim sqlcom As New SqlCeCommand(sql, _connection)
        Dim sqlread As SqlCeDataReader = sqlcom.ExecuteReader
        ' Only the first settings row is read. A missing row and a null column give the same
        ' defaults: document type printed, operator name and time not printed.
        If sqlread.Read = True Then
            If sqlread("PrintDocType") IsNot DBNull.Value Then
                If CBool(sqlread("PrintDocType")) = True Then
                    _printDocTypeEnabled = True
                Else
                    _printDocTypeEnabled = False
                End If
            Else
                _printDocTypeEnabled = True
            End If
            If sqlread("PrintOperatorName") IsNot DBNull.Value Then
                If CBool(sqlread("PrintOperatorName")) = True Then
                    _printOperatorNameEnabled = True
                Else
                    _printOperatorNameEnabled = False
                End If
            Else
                _printOperatorNameEnabled = False
            End If
            If sqlread("PrintTime") IsNot DBNull.Value Then
                If CBool(sqlread("PrintTime")) = True Then
                    _printTimeEnabled = True
                Else
                    _printTimeEnabled = False
                End If
            Else
                _printTimeEnabled = False
            End If
        Else
            _printDocTypeEnabled = True
            _printOperatorNameEnabled = False
            _printTimeEnabled = False
        End If
        sqlread.Close()
        _connection.Close()
    End Sub
    Private Sub HandleDiscountLeave(sender As Object, e As EventArgs) Handles DiscountAmountBox.TextChanged
        ' Totals are recomputed on a discount edit only while mainSubTotal is above zero.
        If mainSubTotal > 0 Then
            RefreshTaxTotals()
        End If
    End Sub
    Private Sub FilterDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAmountBox.KeyPress
        ' Allows only digits, control keys such as Backspace, and a dot.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' Blocks a second decimal point.
        If DiscountAmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAmountBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) = True Then
                ' Limits input to two digits after the point, and only when the caret is to the
                ' right of it. For "12.34", the length 5 minus the point index 2 gives 3, so a
                ' further digit is blocked. Digits typed before the point are still accepted.
                If DiscountAmountBox.SelectionStart > DiscountAmountBox.Text.IndexOf(".") Then
                    If DiscountAmountBox.Text.Length - DiscountAmountBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub ProcessBarcodeKeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Typing in the item search box is excluded. Elsewhere, keystrokes on the form are treated
        ' as possible scanner input when scanning is enabled and the user is not in admin mode or
        ' holds the barcode.scan role.
        If ItemSearchBox.Focused = False Then
            If My.Forms.DashboardForm.BarcodeScanEnabled = True Then
                If AccessControl.IsAdminMode = False OrElse AccessControl.IsRoleValid("barcode.scan") Then
                    ' A scanner sends its characters in a burst. A gap of more than 50 ms since
                    ' the previous key means a person is typing, so the buffer starts again.
                    If DateTime.Now.Subtract(_lastKeyTime).TotalMilliseconds > 50 Then
                        _barcodeBuffer.Clear()
                    End If
                    _barcodeBuffer.Add(e.KeyChar)
                    _lastKeyTime = DateTime.Now
                    ' Carriage return is added before this check, so a scan needs at least four
                    ' characters plus the Cr. "1234" followed by Cr gives a count of 5 and is
                    ' accepted.
                    If e.KeyChar = ControlChars.Cr And _barcodeBuffer.Count > 4 Then
                        Dim Scnd As String = New String(_barcodeBuffer.ToArray)
                        ' If the scan landed in the mobile, client or discount box, those boxes
                        ' are cleared so the scanned characters do not remain there as text.
                        If MobileBox.Focused = True Then
                            MobileBox.Text = ""
                            ClientComboBox.Text = ""
                        End If
                        If ClientComboBox.Focused = True Then
                            MobileBox.Text = ""
                            ClientComboBox.Text = ""
                        End If
                        If DiscountAmountBox.Focused = True Then
                            DiscountAmountBox.Text = ""
                        End If
                        ' Switches the search mode to tag, puts the code into the search box
                        ' without the Cr, and fires the search button.
                        TagRadioButton.Checked = True
                        ItemSearchBox.Focus()
                        ItemSearchBox.Text = Scnd.Replace(vbCr, "")
                        SearchButton.PerformClick()
                        _barcodeBuffer.Clear()
                    Else
                        ' Any non-alphanumeric key, including a Cr that arrives too early, resets
                        ' the buffer. A buffer longer than 30 characters is also discarded.
                        If Char.IsLetterOrDigit(e.KeyChar) = False Then
                            _barcodeBuffer.Clear()
                        End If
                        If _barcodeBuffer.Count > 30 Then
                            _barcodeBuffer.Clear()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub ToggleHoldItems(sender As Object, e As EventArgs) Handles HoldButton.Click
        ' Hold and unhold only act while _invoiceTranId is empty.
        If _invoiceTranId = String.Empty Then
            If LstHoldCstFlg = False Then
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    Dim res As DialogResult = MessageBox.Show("Are you sure to hold items?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If res = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ' Holding needs at least one row. This guarantees the restored grid is never empty
                ' when it is scrolled to RowCount - 1 during unhold.
                If ParticularsTable.Rows.Count <= 0 Then
                    MessageBox.Show("Oops!! No item list to hold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    _heldBillType = InvoiceKind
                    ' Copies the table, so ResetForm can clear the live cart without affecting the
                    ' parked one.
                    _heldItems = ParticularsTable.Copy
                    _heldNameText = Trim(MobileBox.Text)
                    _heldIdText = Trim(ClientComboBox.Text)
                    LstHoldEmp = Trim(DiscountAmountBox.Text)
                    LstHoldCstFlg = True
                    ResetForm()
                    HoldButton.Text = "Unhold"
                End If
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    Dim res As DialogResult = MessageBox.Show("Are you sure to unhold items?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If res = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ' Detaches the mobile, client and discount handlers while the held values are
                ' written back, then reattaches them once the restore is complete.
                RemoveHandler MobileBox.Leave, AddressOf LoadClientByMobile
                RemoveHandler MobileBox.TextChanged, AddressOf MobileBox_TextChanged
                RemoveHandler ClientComboBox.Leave, AddressOf ClientComboBox_Leave
                RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                RemoveHandler ClientComboBox.TextChanged, AddressOf ClientComboBox_TextChanged
                RemoveHandler DiscountAmountBox.Leave, AddressOf HandleDiscountLeave
                ' The invoice-kind button is clicked before the texts and items are restored, so
                ' whatever that button resets happens first and the restored values are not
                ' overwritten.
                If _heldBillType = "GST" OrElse _heldBillType = "Bill of Supply" Then
                    GstButton.PerformClick()
                Else
                    NonGstButton.PerformClick()
                End If
                MobileBox.Text = _heldNameText
                ClientComboBox.Text = _heldIdText
                DiscountAmountBox.Text = LstHoldEmp
                ' Takes a second copy of the held table, and the hold slot is then emptied so
                ' another hold can be taken.
                ParticularsTable = _heldItems.Copy
                _heldItems = Nothing
                _heldNameText = String.Empty
                _heldIdText = String.Empty
                LstHoldEmp = String.Empty
                LstHoldCstFlg = False
                AddHandler MobileBox.Leave, AddressOf LoadClientByMobile
                AddHandler MobileBox.TextChanged, AddressOf MobileBox_TextChanged
                AddHandler ClientComboBox.Leave, AddressOf ClientComboBox_Leave
                AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                AddHandler ClientComboBox.TextChanged, AddressOf ClientComboBox_TextChanged
                AddHandler DiscountAmountBox.Leave, AddressOf HandleDiscountLeave
                HoldButton.Text = "Hold"
                ParticularsGrid.DataSource = ParticularsTable
                ParticularsGrid.ClearSelection()
                ' Scrolls the grid to the last row and recomputes totals for the restored cart.
                ParticularsGrid.FirstDisplayedScrollingRowIndex = ParticularsGrid.RowCount - 1
                RefreshTaxTotals()
            End If
        End If
    End Sub
    Private Sub ToggleDarkTheme(sender As Object, e As EventArgs) Handles NightModePicture.Click
        If NgtMdF = False Then
            NgtMdF = True
        Else
            NgtMdF = False
        End If
        ApplyThemeColors()
    End Sub
    Private Sub ApplyThemeColors()
        ' The light scheme uses blue (0, 100, 200) accents and the dark scheme uses navy (8, 53,
        ' 81). Both schemes also colour each category grid row.
        If NgtMdF = False Then
            BackColor = Color.WhiteSmoke
            ItemsGrid.BackgroundColor = Color.WhiteSmoke
            ParticularsGrid.BackgroundColor = Color.WhiteSmoke
            NonGstButton.BackColor = Color.FromArgb(0, 100, 200)
            HoldButton.BackColor = Color.FromArgb(0, 100, 200)
            ProductPanel.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            AddressLayout.BackColor = Color.Gainsboro
            ItemsGrid.DefaultCellStyle.BackColor = Color.White
            ParticularsGrid.DefaultCellStyle.BackColor = Color.White
            ParticularsGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CurrencySignLabel.BackColor = Color.FromArgb(0, 100, 200)
            If _cartTable.Rows.Count > 0 Then
                ' SelectedItemGroup is handled as text holding a row index. An empty value is
                ' treated as the first row so that the selection can be restored.
                If SelectedItemGroup = String.Empty Then
                    SelectedItemGroup = 0
                End If
                Dim qf As Integer = 0
                ' Rows are coloured by position, one for each row in _cartTable, so CategoryGrid
                ' must have at least that many rows.
                For Each r As DataRow In _cartTable.Rows
                    CategoryGrid.Rows(qf).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
                    qf = qf + 1
                Next
                CategoryGrid.Rows(CInt(SelectedItemGroup)).Selected = True
            End If
        Else
            BackColor = Color.DarkGray
            ItemsGrid.BackgroundColor = Color.DarkGray
            ParticularsGrid.BackgroundColor = Color.DarkGray
            NonGstButton.BackColor = Color.FromArgb(8, 53, 81)
            HoldButton.BackColor = Color.FromArgb(8, 53, 81)
            ProductPanel.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            AddressLayout.BackColor = Color.Silver
            ItemsGrid.DefaultCellStyle.BackColor = Color.Silver
            ParticularsGrid.DefaultCellStyle.BackColor = Color.Silver
            ParticularsGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            CurrencySignLabel.BackColor = Color.FromArgb(8, 53, 81)
            If _cartTable.Rows.Count > 0 Then
                If SelectedItemGroup = String.Empty Then
                    SelectedItemGroup = 0
                End If
                Dim qf As Integer = 0
                For Each r As DataRow In _cartTable.Rows
                    CategoryGrid.Rows(qf).DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
                    qf = qf + 1
                Next
                CategoryGrid.Rows(CInt(SelectedItemGroup)).Selected = True
            End If
        End If
        ' Whichever button matches the current invoice kind gets white text on the scheme's accent
        ' colour. The other button gets black text, a grey background and its black icon.
        If InvoiceKind = "Non GST" Then
            GstButton.ForeColor = Color.Black
            GstButton.BackColor = Color.Gainsboro
            GstButton.Image = ImageResources.IconPosInvoice18Black
            NonGstButton.ForeColor = Color.White
            If NgtMdF = True Then
                NonGstButton.BackColor = Color.FromArgb(8, 53, 81)
            Else
                NonGstButton.BackColor = Color.FromArgb(0, 100, 200)
            End If
        Else
            NonGstButton.ForeColor = Color.Black
            NonGstButton.BackColor = Color.Gainsboro
            NonGstButton.Image = ImageResources.IconPosBill18Black
            GstButton.ForeColor = Color.White
            If NgtMdF = True Then
                GstButton.BackColor = Color.FromArgb(8, 53, 81)
            Else
                GstButton.BackColor = Color.FromArgb(0, 100, 200)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Defines the two positional columns that SearchSuggestions fills with Rows.Add(id, name) and
    ''' that ShowSuggestions and AddSuggestionToCart read by name. It must run once before the first
    ''' search.
    ''' </summary>
    Private Sub AddSuggestionColumns()
        _draftTable.Columns.Add("ItemId", GetType(String))
        _draftTable.Columns.Add("ItemName", GetType(String))
    End Sub
    Private Sub StartSuggestionSearch()
        ' If a search is already running, the new request is dropped rather than queued.
        If RecommendWorker.IsBusy <> True Then
            ' The mobile text is captured on the UI thread before the worker starts, and the
            ' worker passes this copy to GetSuggestions.
            _draftNote = Trim(MobileBox.Text)
            Recommend1Button.Visible = False
            Recommend2Button.Visible = False
            Recommend3Button.Visible = False
            RecommendWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub SearchSuggestions(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
                    Handles RecommendWorker.DoWork
        ' Runs on the worker thread and clears the previous results before the engine is loaded on
        ' first use.
        _draftTable.Clear()
        _draftTable.AcceptChanges()
        If RecommendationEngine.IsLoaded = False Then
            RecommendationEngine.Load()
        End If
        Dim idl As New List(Of String)
        Dim nlst As New List(Of Tuple(Of String, String, Double))
        For Each r As DataRow In ParticularsTable.Rows
            idl.Add(r("ItemId"))
        Next
        ' The four conditions cover every combination of an empty or non-empty cart and a blank or
        ' filled mobile box, and each passes a different weight set to GetSuggestions. The three
        ' cases with a cart or mobile text fall back to the (0, 0.5, 0, 0) set when the first call
        ' returns nothing.
        If ParticularsTable.Rows.Count = 0 And Trim(MobileBox.Text) = "" Then
            nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0.3, 0, 0)
        End If
        If ParticularsTable.Rows.Count = 0 And Trim(MobileBox.Text) <> "" Then
            nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0, 0.5, 0)
            If nlst.Count = 0 Then
                nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0.5, 0, 0)
            End If
        End If

        If ParticularsTable.Rows.Count > 0 And Trim(MobileBox.Text) = "" Then
            nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0, 0, 0.5)
            If nlst.Count = 0 Then
                nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0.5, 0, 0)
            End If
        End If

        If ParticularsTable.Rows.Count > 0 And Trim(MobileBox.Text) <> "" Then
            nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0, 0.5, 0.2)
            If nlst.Count = 0 Then
                nlst = RecommendationEngine.GetSuggestions(idl, _draftNote, 0, 0.5, 0, 0)
            End If
        End If
        ' Only the first three results, in the order the engine returns them, are stored, matching
        ' the three suggestion buttons. The score is read but does not affect selection.
        Dim Ccnt As Integer = 1
        For Each x In nlst
            Dim id As String = x.Item1
            Dim nm As String = x.Item2
            Dim scr As Double = x.Item3
            If Ccnt > 3 Then
                Exit Sub
            End If
            _draftTable.Rows.Add(id, nm)
            Ccnt = Ccnt + 1
        Next
    End Sub
    Private Sub ShowSuggestions(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles RecommendWorker.RunWorkerCompleted
        ' Runs on the UI thread after the worker finishes. Rows map to buttons in order, and
        ' buttons without a row stay hidden from StartSuggestionSearch. The panel is hidden when
        ' there are no results.
        If _draftTable.Rows.Count > 0 Then
            Dim slno As Integer = 1
            For Each i As DataRow In _draftTable.Rows
                If slno = 1 Then
                    Recommend1Button.Text = i("ItemName").ToString
                    Recommend1Button.Visible = True
                ElseIf slno = 2 Then
                    Recommend2Button.Text = i("ItemName").ToString
                    Recommend2Button.Visible = True
                ElseIf slno = 3 Then
                    Recommend3Button.Text = i("ItemName").ToString
                    Recommend3Button.Visible = True
                End If
                slno = slno + 1
            Next
            RecommendationsPanel.Visible = True
        Else
            RecommendationsPanel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Lets the user request a fresh set of suggestions, for example after the cart or mobile
    ''' number has changed.
    ''' </summary>
    Private Sub RequestSuggestions(sender As Object, e As EventArgs) Handles PrimaryActionButton.Click
        StartSuggestionSearch()
    End Sub
    Private Sub SelectSuggestionOne(sender As Object, e As EventArgs) Handles Recommend1Button.Click
        AddSuggestionToCart(1)
    End Sub

    Private Sub SelectSuggestionTwo(sender As Object, e As EventArgs) Handles Recommend2Button.Click
        AddSuggestionToCart(2)
    End Sub
    Private Sub SelectSuggestionThree(sender As Object, e As EventArgs) Handles Recommend3Button.Click
        AddSuggestionToCart(3)
    End Sub
    Private Sub AddSuggestionToCart(sno As Integer)
        ' Converts the 1-based button number into a 0-based row position. If that row does not
        ' exist, FoundID stays empty and nothing is added.
        sno = sno - 1
        Dim cnt As Integer = 0
        Dim FoundID As String = String.Empty
        For Each r As DataRow In _draftTable.Rows
            If sno = cnt Then
                FoundID = r("ItemId").ToString
            End If
            cnt = cnt + 1
        Next
        If FoundID <> String.Empty Then
            _connection.Open()
            Dim salprc As Decimal = 0
            Dim MrpPrc As String = String.Empty
            Dim SalDis As Decimal = 0
            ' Looks up only active, non-internal products. If no row matches, the sale price stays
            ' 0 and MRP stays empty unless the price list supplies them.
            Dim sqlst As String = "SELECT ProductName, SalePrice, MRP, Id, SaleDiscount from ProductMaster where Id = @Id and Status = 1 and InternalProduct = 0 Order By Id ASC"
            Dim cmd As New SqlCeCommand(sqlst, _connection)
            cmd.Parameters.AddWithValue("Id", FoundID)
            Dim sqlread As SqlCeDataReader = cmd.ExecuteReader
            If sqlread.Read = True Then
                If sqlread("SalePrice") IsNot DBNull.Value Then
                    salprc = sqlread("SalePrice").ToString
                End If
                If sqlread("MRP") IsNot DBNull.Value Then
                    MrpPrc = sqlread("MRP").ToString
                End If
                If sqlread("SaleDiscount") IsNot DBNull.Value Then
                    If sqlread("SaleDiscount").ToString <> "" Then
                        SalDis = Val(sqlread("SaleDiscount"))
                    End If
                End If
            End If
            sqlread.Close()
            _connection.Close()
            ' When price lists are in use, a non-empty third entry replaces the sale price, and
            ' MRP is taken from the first entry or left empty.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim _2ppr() As String = BillingData.GetProductPrices(FoundID)
                If _2ppr(2) <> String.Empty Then
                    If _2ppr(0) <> String.Empty Then
                        MrpPrc = _2ppr(0)
                    Else
                        MrpPrc = String.Empty
                    End If
                    salprc = _2ppr(2)
                End If
            End If
            ' SaleDiscount is a percentage taken off the final sale price. A price of 200 with 10
            ' gives a discount of 20.00, so the item is added at 180.
            If SalDis > 0 Then
                SalDis = (salprc * SalDis) / 100
                SalDis = Math.Round(SalDis, 2)
            End If
            salprc = salprc - SalDis
            ' Adds one unit of the suggested item at the discounted price.
            AddInvoiceItem(FoundID, String.Empty, "1", Val(salprc), Val(MrpPrc), False)
        End If
    End Sub
End Class
