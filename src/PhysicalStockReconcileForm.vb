' Builds a list of products with their recorded and counted stock, then posts the differences to
' the database as stock adjustments. The user types an item name and picks it from a suggestion
' list filled from active items. CheckAutoComplete then looks up the product id and current
' balance. AddButton appends a row to _stockTable, computing Change and FinalStock from the
' selected process mode, and changing the mode recomputes every row. ProcessButton walks the rows
' inside one SQL CE transaction, writing a StockAdjustments row and an ItemRegister row and
' advancing the Trackers counter for each item, and commits only after every row has been written.
Imports System.Data.SqlServerCe

Public Class PhysicalStockReconcileForm
    ''' <summary>
    ''' The connection string is read once when the form is constructed; con is opened and closed
    ''' only by the process handler, around its transaction.
    ''' </summary>
    Dim ConString As String = (BillingData.GetConnectionString())
    Dim con As New SqlCeConnection(ConString)
    ''' <summary>
    ''' Rows shown in ItemsGrid, with columns defined by OrderedTableStructure. Id is a 1-based
    ''' display number that is renumbered after a removal, and ItemId is the product key used for
    ''' the duplicate check and for every database write.
    ''' </summary>
    Friend _stockTable As DataTable = New DataTable
    Dim itempurtable As New DataTable
    ''' <summary>
    ''' Maps each active product name to its lowercase form, so suggestion filtering ignores case
    ''' while the list still shows the stored spelling.
    ''' </summary>
    Dim itempurdictionary As New Dictionary(Of String, String)
    Dim itembardictionary As New Dictionary(Of String, String)

    Dim CompletesourceA As New AutoCompleteStringCollection
    ''' <summary>
    ''' Set only when the lookup returned at least one active item; the text-changed filter does
    ''' nothing without it.
    ''' </summary>
    Dim ListisVisible As Boolean = False
    ''' <summary>
    ''' Set just before focus moves into the suggestion list, so that the text box Leave handler
    ''' does not hide the list that is about to receive focus; Leave clears it again.
    ''' </summary>
    Dim ListisFilled As Boolean = False

    ''' <summary>
    ''' The rights check comes first so that a denied user never triggers the item lookup. Setting
    ''' SelectedIndex fires cmbmode_SelectedIndexChanged, which runs before OrderedTableStructure
    ''' while _stockTable is still empty, so its loop finds no rows.
    ''' </summary>
    Private Sub frmPhysicalstockreconcile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Windows.Forms.Application.ExecutablePath)

        If UserRights.IsAllowed("physical_stock_reconcile", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        LoadItemRecord()
        ProcessModeComboBox.SelectedIndex = 0
        OrderedTableStructure()
        ' With auto-generation off, the grid shows only columns defined on the control, bound to
        ' _stockTable by their DataPropertyName.
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.MinimumHeight = 35
    End Sub
    ''' <summary>
    ''' The quantity columns hold text: Change is formatted by FormatAmount, and all arithmetic on
    ''' these columns goes through Val. Columns.Add throws on a repeated column name, so this must
    ''' run only once per form instance.
    ''' </summary>
    Private Sub OrderedTableStructure()
        _stockTable.Columns.Add("Id", GetType(Integer))
        _stockTable.Columns.Add("ItemId", GetType(Integer))
        _stockTable.Columns.Add("ItemName", GetType(String))
        _stockTable.Columns.Add("AvailableStock", GetType(String))
        _stockTable.Columns.Add("PhysicalStock", GetType(String))
        _stockTable.Columns.Add("Change", GetType(String))
        _stockTable.Columns.Add("FinalStock", GetType(String))


    End Sub

    Private Sub LoadItemRecord()

        ' Each lookup row must have a ProductName column. Dictionary.Add throws on a repeated key,
        ' so names in the lookup must be unique.
        itempurtable = BillingData.LoadLookupTable("activeitem")
        If itempurtable.Rows.Count > 0 Then
            ListisVisible = True
        End If

        For Each r As DataRow In itempurtable.Rows
            itempurdictionary.Add(r("ProductName").ToString, r("ProductName").ToString.ToLower)
        Next


    End Sub

#Region "Autocomplete for TextBox"

    ''' <summary>
    ''' Matches the trimmed, lowercased text anywhere in each name; for example, typing "ice" lists
    ''' "Rice Bag". The list height is 20 pixels per entry below ten entries (4 matches give 80) and
    ''' a fixed 145 from ten upward, so longer lists scroll. Blank text hides and clears the list.
    ''' </summary>
    Private Sub txtitem_TextChanged(sender As Object, e As EventArgs) Handles ItemNameTextBox.TextChanged

        ' Count() here is the LINQ count of characters in the trimmed string.
        If Trim(ItemNameTextBox.Text).Count() > 0 Then
            ItemSuggestionsListBox.Items.Clear()
            If ListisVisible Then
                Dim typelist As String = Trim(ItemNameTextBox.Text).ToLower
                ItemSuggestionsListBox.BeginUpdate()
                For Each pair As KeyValuePair(Of String, String) In itempurdictionary
                    If pair.Value.Contains(typelist) Then
                        ItemSuggestionsListBox.Items.Add(pair.Key)
                    End If
                Next
                ItemSuggestionsListBox.EndUpdate()
                If ItemSuggestionsListBox.Items.Count > 0 Then
                    If ItemSuggestionsListBox.Items.Count < 10 Then
                        ItemSuggestionsListBox.Height = 20 * ItemSuggestionsListBox.Items.Count
                    Else
                        ItemSuggestionsListBox.Height = 145
                    End If

                    ItemSuggestionsListBox.Visible = True
                    ListisFilled = True
                Else
                    ItemSuggestionsListBox.Visible = False
                End If
            End If

        Else
            Hidelist()

        End If


    End Sub
    Private Sub Hidelist()

        ItemSuggestionsListBox.Visible = False
        ItemSuggestionsListBox.Items.Clear()

    End Sub

    ''' <summary>
    ''' Enter moves to the next control in tab order, and Tab jumps straight to the physical stock
    ''' box. Down/PageDown and Up/PageUp move into the suggestion list, selecting its first or last
    ''' entry.
    ''' </summary>
    Private Sub txtitem_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemNameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then

            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            e.Handled = True

        ElseIf e.KeyCode = Keys.Tab Then
            PhysicalStockTextBox.Focus()
            Hidelist()
            e.Handled = True

        ElseIf e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Down Then
            ' When the list is already showing, focus moves into it with the first entry selected;
            ' ListisFilled is set before Focus so that the Leave handler keeps the list open.
            If ItemSuggestionsListBox.Visible = True Then
                ItemSuggestionsListBox.SelectedIndex = 0
                ListisFilled = True
                ItemSuggestionsListBox.Focus()
                e.Handled = True
            Else
                ' With no list showing, Down fills it with every active item regardless of the
                ' typed text.
                If itempurdictionary.Count > 0 Then
                    ItemSuggestionsListBox.Visible = True
                End If

                ItemSuggestionsListBox.BeginUpdate()

                For Each pair As KeyValuePair(Of String, String) In itempurdictionary

                    ItemSuggestionsListBox.Items.Add(pair.Key)

                Next
                ItemSuggestionsListBox.EndUpdate()

                If ItemSuggestionsListBox.Items.Count > 0 Then
                    If ItemSuggestionsListBox.Items.Count < 10 Then
                        ItemSuggestionsListBox.Height = 20 * ItemSuggestionsListBox.Items.Count
                    Else
                        ItemSuggestionsListBox.Height = 145
                    End If
                    ItemSuggestionsListBox.SelectedIndex = 0

                    ListisFilled = True
                    ItemSuggestionsListBox.Focus()
                End If
                e.Handled = True
            End If

        ElseIf e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.Up Then
            If ItemSuggestionsListBox.Visible = True Then
                ' Up selects the last entry, Count - 1; for example, index 11 of 12 entries.
                ItemSuggestionsListBox.SelectedIndex = ItemSuggestionsListBox.Items.Count - 1
                ListisFilled = True
                ItemSuggestionsListBox.Focus()
                e.Handled = True
            Else
                If itempurdictionary.Count > 0 Then
                    ItemSuggestionsListBox.Visible = True
                End If

                ItemSuggestionsListBox.BeginUpdate()

                For Each pair As KeyValuePair(Of String, String) In itempurdictionary
                    ItemSuggestionsListBox.Items.Add(pair.Key)
                Next
                ItemSuggestionsListBox.EndUpdate()

                If ItemSuggestionsListBox.Items.Count > 0 Then
                    If ItemSuggestionsListBox.Items.Count < 10 Then
                        ItemSuggestionsListBox.Height = 20 * ItemSuggestionsListBox.Items.Count
                    Else
                        ItemSuggestionsListBox.Height = 145
                    End If
                    ItemSuggestionsListBox.SelectedIndex = ItemSuggestionsListBox.Items.Count - 1

                    ListisFilled = True
                    ItemSuggestionsListBox.Focus()
                End If

                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the text box, and CheckAutoComplete then validates it
    ''' and fills the available stock. An unknown name is cleared there and focus is sent back to
    ''' the item box, overriding the focus move above.
    ''' </summary>
    Private Sub listitem_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemSuggestionsListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemNameTextBox.Text = ItemSuggestionsListBox.SelectedItem
            PhysicalStockTextBox.Focus()
            CheckAutoComplete()
            Hidelist()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Hidelist()
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Acts only when an entry is actually selected, so a click on empty space below the items does
    ''' nothing.
    ''' </summary>
    Private Sub listitem_MouseClick(sender As Object, e As MouseEventArgs) Handles ItemSuggestionsListBox.MouseClick
        If ItemSuggestionsListBox.Items.Count > 0 And ItemSuggestionsListBox.SelectedIndex > -1 Then
            ItemNameTextBox.Text = ItemSuggestionsListBox.SelectedItem
            CheckAutoComplete()
            PhysicalStockTextBox.Focus()
            Hidelist()
        End If
    End Sub

    ''' <summary>
    ''' When focus is moving into the suggestion list, the list is kept and the flag is consumed, so
    ''' the next Leave hides it. The salmon background is reset to the normal window colour.
    ''' </summary>
    Private Sub txtitem_Leave(sender As Object, e As EventArgs) Handles ItemNameTextBox.Leave
        If ListisFilled Then
            ListisFilled = False
            Exit Sub
        End If

        Hidelist()

        If ItemNameTextBox.BackColor = Color.LightSalmon Then
            ItemNameTextBox.BackColor = SystemColors.Window
        End If

    End Sub
    ''' <summary>
    ''' Marking Tab as an input key stops the list from passing focus on by tab order; this handler
    ''' picks the highlighted name and moves focus itself.
    ''' </summary>
    Private Sub listitem_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemSuggestionsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemNameTextBox.Text = ItemSuggestionsListBox.SelectedItem
            CheckAutoComplete()
            PhysicalStockTextBox.Focus()
            Hidelist()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' Marking Tab as an input key also lets txtitem_KeyDown receive Tab, and its Tab branch
    ''' repeats the focus move and hide after the name has been checked here.
    ''' </summary>
    Private Sub txtitem_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemNameTextBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            CheckAutoComplete()
            PhysicalStockTextBox.Focus()
            Hidelist()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' When competlechk is True the lookup is skipped; Compitemid keeps the product id of the last
    ''' name that matched.
    ''' </summary>
    Private competlechk As Boolean = False
    Dim Compitemid As String = String.Empty
    ''' <summary>
    ''' Title-cases and trims the typed name, confirms that it exists, then stores its id and shows
    ''' its formatted stock balance. A name that does not exist is cleared and focus goes back to
    ''' the item box, and empty text leaves everything unchanged.
    ''' </summary>
    Private Sub CheckAutoComplete()
        If competlechk = False Then
            If ItemNameTextBox.Text <> "" Then
                ItemNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemNameTextBox.Text))

                If DatabaseChecks.ProductNameExists(Trim(ItemNameTextBox.Text)) Then
                    Compitemid = BillingData.GetProductIdByName(Trim(ItemNameTextBox.Text))
                    AvailableStockTextBox.Text = AppUtilities.FormatAmount(BillingData.GetItemStockBalance(Compitemid))

                Else

                    ItemNameTextBox.Text = ""
                    ItemNameTextBox.Focus()

                End If
            End If

        End If
    End Sub

#End Region
    ''' <summary>
    ''' The checks run in order: rights, name exists (the message shows only when ConfirmActions is
    ''' on), item is active, physical stock entered, then duplicate. Only after all of them pass are
    ''' the change and final stock computed and the row appended.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        If UserRights.IsAllowed("physical_stock_reconcile", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If DatabaseChecks.ProductNameExists(Trim(ItemNameTextBox.Text)) = False Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show(String.Format("Invalid item name '{0}'!!", Trim(ItemNameTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
            ItemNameTextBox.Focus()
            Exit Sub
        End If
        If DatabaseChecks.IsActiveProductName(Trim(ItemNameTextBox.Text)) = False Then
            ItemNameTextBox.Focus()
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemNameTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Val returns 0 for text it cannot parse, so blank text is rejected explicitly; zero is
        ' accepted as a count.
        If Trim(PhysicalStockTextBox.Text) = "" OrElse Val(PhysicalStockTextBox.Text) < 0 Then
            MessageBox.Show("Please enter physical stock and it must be greater than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            PhysicalStockTextBox.Focus()
            Exit Sub
        End If

        Dim itemname As String = Trim(ItemNameTextBox.Text)
        ' The id is placed unquoted into the Select filter below, where it is compared with the
        ' Integer ItemId column.
        Dim itemid As String = BillingData.GetProductIdByName(itemname)

        Dim availablestock As String = Trim(AvailableStockTextBox.Text)
        Dim physicalstock As String = Trim(PhysicalStockTextBox.Text)


        Dim Changestock As String = String.Empty
        Dim finalstock As String = String.Empty

        ' Select returns the rows with this ItemId; FirstOrDefault gives Nothing when there are
        ' none, and IndexOf(Nothing) is -1, so any index of 0 or more means the item is already
        ' listed.
        If _stockTable.Rows.IndexOf(_stockTable.Select(String.Format("ItemId = {0}", itemid)).FirstOrDefault) >= 0 Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been already added by you." & Environment.NewLine & Environment.NewLine & "Item cannot be added more than once.", Trim(ItemNameTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ItemNameTextBox.Focus()
            Exit Sub
        End If

        ' Mode 0 sets stock to the counted value: with 50 available and 42 counted, Change is -8
        ' and FinalStock is 42. Mode 1 adds the count: Change is 42 and FinalStock is 92. An empty
        ' available stock box counts as 0 through Val.
        If ProcessModeComboBox.SelectedIndex = 0 Then
            Changestock = AppUtilities.FormatAmount(CDec(Val(PhysicalStockTextBox.Text) - Val(AvailableStockTextBox.Text)))
            finalstock = CStr(Val(PhysicalStockTextBox.Text))
        End If
        If ProcessModeComboBox.SelectedIndex = 1 Then
            Changestock = AppUtilities.FormatAmount(CDec(Val(PhysicalStockTextBox.Text)))
            finalstock = CStr(Val(AvailableStockTextBox.Text) + Val(PhysicalStockTextBox.Text))
        End If



        ' The new row number is the count plus one, so three existing rows give 4; an empty table
        ' gives 1 through either branch.
        Dim gridno As Integer
        If _stockTable.Rows.Count <= 0 Then
            gridno = 1
        Else
            gridno = _stockTable.Rows.Count + 1
        End If

        _stockTable.Rows.Add(gridno, CInt(itemid), itemname, availablestock, physicalstock, Changestock, finalstock)

        ' Rebinding shows the new row, and the scroll brings the last row, just added, into view.
        ItemsGrid.DataSource = _stockTable

        ItemsGrid.ClearSelection()
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1

        ' Clearing the name fires TextChanged with blank text, which hides the suggestion list
        ' before focus returns for the next item.
        PhysicalStockTextBox.Text = ""
        AvailableStockTextBox.Text = ""
        ItemNameTextBox.Text = ""
        ItemNameTextBox.Focus()

    End Sub


    ''' <summary>
    ''' Recomputes Change and FinalStock for every listed row from its stored AvailableStock and
    ''' PhysicalStock, using the same formulas as the add handler. The counter i addresses the same
    ''' row the loop is visiting, and only values change, so enumeration continues normally.
    ''' </summary>
    Private Sub cmbmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProcessModeComboBox.SelectedIndexChanged
        Dim availablestock As String = String.Empty
        Dim physicalstock As String = String.Empty

        Dim Changestock As String = String.Empty
        Dim finalstock As String = String.Empty
        Dim i As Integer = 0
        For Each row As DataRow In _stockTable.Rows

            availablestock = row("AvailableStock").ToString
            physicalstock = row("PhysicalStock").ToString
            Changestock = String.Empty
            finalstock = String.Empty
            If ProcessModeComboBox.SelectedIndex = 0 Then
                Changestock = AppUtilities.FormatAmount(CDec(Val(physicalstock) - Val(availablestock)))
                finalstock = CStr(Val(physicalstock))
            End If
            If ProcessModeComboBox.SelectedIndex = 1 Then
                Changestock = AppUtilities.FormatAmount(CDec(Val(physicalstock)))
                finalstock = CStr(Val(availablestock) + Val(physicalstock))
            End If

            _stockTable.Rows(i)("Change") = Changestock
            _stockTable.Rows(i)("FinalStock") = finalstock
            i = i + 1
        Next

        ItemsGrid.DataSource = _stockTable
        ItemsGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' In admin mode the form closes with a notice and nothing is saved. Otherwise rights are
    ''' checked and the user confirms, with wording that depends on the mode, before any database
    ''' work begins.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles ProcessButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If UserRights.IsAllowed("physical_stock_reconcile", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ConfirmMsg As String = String.Empty

        If ProcessModeComboBox.SelectedIndex = 0 Then
            ConfirmMsg = "Are you sure to process items and adjust their stock to the physical stock value?"
        Else
            ConfirmMsg = "Are you sure to process items and add physical stock value to their current stock?"
        End If

        If MessageBox.Show(ConfirmMsg, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim stocktrackid As String = String.Empty
        Dim transactionmode As String = String.Empty
        Dim quant As String = String.Empty
        Dim LatestPurchasePrice As String = String.Empty
        Dim savedid As Integer

        Dim StockAdjCMD As String = String.Empty

        ' Every row is written inside this one transaction, so a failure on any row rolls back the
        ' rows already written in this run.
        con.Open()
        Dim sqltraction As SqlCeTransaction = con.BeginTransaction()

        For Each row As DataRow In _stockTable.Rows
            LatestPurchasePrice = String.Empty

            ' The sign of Change picks the direction: a negative change is a DEBIT of its absolute
            ' value, and zero or positive is a CREDIT. For example, "-8.00" gives DEBIT 8 and
            ' "5.00" gives CREDIT 5.
            If Val(row("Change")) < 0 Then
                transactionmode = "DEBIT"
                quant = Val(row("Change")) * -1
            Else
                transactionmode = "CREDIT"
                quant = Val(row("Change"))
            End If

            ' The tracker id is read inside the transaction from the first Trackers row: the
            ' stored value plus one, or 1 when there is no row or the value is NULL. It is written
            ' back at the end of each iteration, so a stored 40 gives successive rows 41, 42 and
            ' so on.
            Using SerialCmd As New SqlCeCommand
                SerialCmd.Transaction = sqltraction
                SerialCmd.Connection = con
                SerialCmd.CommandType = CommandType.Text
                SerialCmd.CommandText = "Select StockTrackId from Trackers"

                Using SerialR As SqlCeDataReader = SerialCmd.ExecuteReader
                    If SerialR.Read Then
                        If SerialR.Item("StockTrackId") IsNot DBNull.Value Then
                            stocktrackid = CInt(SerialR.Item("StockTrackId")) + 1
                        Else
                            stocktrackid = "1"
                        End If
                    Else
                        stocktrackid = "1"
                    End If
                End Using

            End Using


            ' The unit cost comes from the newest non-deleted purchase line for this product,
            ' taken as the highest purchase Id.
            Using PurPrice As New SqlCeCommand
                PurPrice.Transaction = sqltraction
                PurPrice.Connection = con
                PurPrice.CommandType = CommandType.Text
                PurPrice.CommandText = "Select TOP 1 PP.PurchasePrice from ProductPurchases P, PurchaseParticulars PP where P.Id = PP.PurchaseTranId And PP.ProductId = @Id And P.Deleted = 0 And PP.Deleted = 0 ORDER BY P.ID DESC"
                PurPrice.Parameters.AddWithValue("Id", row("ItemId").ToString)

                Using PriceR As SqlCeDataReader = PurPrice.ExecuteReader
                    If PriceR.Read Then
                        If PriceR.Item("PurchasePrice") IsNot DBNull.Value Then
                            LatestPurchasePrice = Val(PriceR.Item("PurchasePrice"))
                        End If

                    End If
                End Using

            End Using

            ' With no purchase line found, the cost falls back to the product's master purchase
            ' price; if that is missing too, the text stays empty and Val later treats it as 0.
            If LatestPurchasePrice = String.Empty Then
                Using PPMPrice As New SqlCeCommand
                    PPMPrice.Transaction = sqltraction
                    PPMPrice.Connection = con
                    PPMPrice.CommandType = CommandType.Text
                    PPMPrice.CommandText = "Select PurchasePrice from ProductMaster where Id = @Id and Deleted = 0"
                    PPMPrice.Parameters.AddWithValue("Id", row("ItemId").ToString)

                    Using PriceR As SqlCeDataReader = PPMPrice.ExecuteReader
                        If PriceR.Read Then
                            If PriceR.Item("PurchasePrice") IsNot DBNull.Value Then
                                LatestPurchasePrice = Val(PriceR.Item("PurchasePrice"))
                            End If

                        End If
                    End Using

                End Using
            End If




            ' The variable now holds the total value: unit cost times quantity, formatted to two
            ' decimals. For example, 12.5 × 8 gives "100.00".
            LatestPurchasePrice = Format(Val(LatestPurchasePrice) * Val(quant), "0.00")


            ' The adjustment header records today's date, the direction, the absolute quantity,
            ' the valued amount and the tracker id shared with the register row below.
            StockAdjCMD = String.Empty
            StockAdjCMD = StockAdjCMD & "INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, Remarks, StockTrackerId, CreatedBy, CreatedOn) "
            StockAdjCMD = StockAdjCMD & "VALUES (@TranDate, @AdjustType, @AdjustReason, @ProductId, @Qty, @Amount, @Remarks, @StockTrackerId, @CreatedBy, @CreatedOn)"


            Using AdjCmd As New SqlCeCommand
                AdjCmd.Transaction = sqltraction
                AdjCmd.Connection = con
                AdjCmd.CommandType = CommandType.Text
                AdjCmd.CommandText = StockAdjCMD
                With AdjCmd

                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@AdjustType", transactionmode)
                    .Parameters.AddWithValue("@AdjustReason", "Stock Reconcile")
                    .Parameters.AddWithValue("@ProductId", row("ItemId").ToString)
                    .Parameters.AddWithValue("@Qty", quant)
                    .Parameters.AddWithValue("@Amount", Val(LatestPurchasePrice))
                    .Parameters.AddWithValue("@Remarks", "")
                    .Parameters.AddWithValue("@StockTrackerId", stocktrackid)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try

                    AdjCmd.ExecuteNonQuery()
                    ' @@IDENTITY is read on the same connection and transaction right after the
                    ' insert, giving the new adjustment id. The ItemRegister row uses it as
                    ' TranId, and the parameters left on the command are ignored by this Select.
                    AdjCmd.CommandText = "Select @@IDENTITY"
                    savedid = Convert.ToInt32(AdjCmd.ExecuteScalar())
                Catch ex As Exception
                    ' On failure the whole transaction is rolled back. If the rollback itself
                    ' throws, the error is logged and the method leaves at once; otherwise the
                    ' connection is closed and the original error is shown and logged.
                    Try
                        sqltraction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Stock Adj Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adj Save 1")

                    Exit Sub
                End Try
            End Using

            StockAdjCMD = String.Empty
            Dim partciculer As String = "Stock Adjustment (Physcial Stock Reconciliation)"

            ' The register row links back to the adjustment through TranId and the same tracker
            ' id. The quantity goes into DrQty for a DEBIT or CrQty for a CREDIT, with the other
            ' column NULL.
            StockAdjCMD = StockAdjCMD & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, DrQty, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
            StockAdjCMD = StockAdjCMD & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @DrQty, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

            Using irCMD As New SqlCeCommand
                With irCMD

                    .Transaction = sqltraction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = StockAdjCMD
                    .Parameters.AddWithValue("@Type", "STOCK ADJUSTMENT")
                    .Parameters.AddWithValue("@TranId", savedid)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@ItemId", row("ItemId").ToString)
                    .Parameters.AddWithValue("@Description", partciculer)
                    If transactionmode = "DEBIT" Then
                        .Parameters.AddWithValue("@DrQty", quant)
                        .Parameters.AddWithValue("@CrQty", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CrQty", quant)
                        .Parameters.AddWithValue("@DrQty", DBNull.Value)
                    End If
                    .Parameters.AddWithValue("@StockTrackerId", stocktrackid)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                End With
                Try
                    irCMD.ExecuteNonQuery()


                Catch ex As Exception
                    Try
                        sqltraction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Stock Adj Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adj Save 2")
                    Exit Sub
                End Try
            End Using
            ' With no WHERE clause, every Trackers row is set to the id just used, which the next
            ' iteration, or a later save, reads and increments.
            StockAdjCMD = String.Empty
            StockAdjCMD = StockAdjCMD & "Update Trackers SET StockTrackId = @StockTrackId"

            Using sCMD As New SqlCeCommand
                sCMD.Transaction = sqltraction
                sCMD.Connection = con
                sCMD.CommandType = CommandType.Text
                sCMD.CommandText = StockAdjCMD
                sCMD.Parameters.AddWithValue("@StockTrackId", stocktrackid)

                Try
                    sCMD.ExecuteNonQuery()

                Catch ex As Exception
                    Try
                        sqltraction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Stock Adj Save 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adj Save 3")
                    Exit Sub
                End Try
            End Using

        Next

        ' Commit runs only after every row has succeeded; CommitMode.Immediate flushes the changes
        ' to the database file as part of the commit. The count in the messages is the number of
        ' listed rows.
        sqltraction.Commit(CommitMode.Immediate)
        If con.State = ConnectionState.Open Then
            con.Close()
        End If
        Me.Cursor = Cursors.Default
        MessageBox.Show(String.Format("Physcial Stock Reconciliation Done Successfully For {0} Item(s)", _stockTable.Rows.Count), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("Physcial Stock Reconciliation Done Successfully For {0} Item(s)", _stockTable.Rows.Count), "User", "Stock Adjustment Save")
        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape closes the form, and Ctrl+S runs the same path as clicking Process.
    ''' </summary>
    Private Sub frmphysicalstockreconcile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ProcessButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the quantity box runs the add handler, so the user can enter a name, tab to the
    ''' quantity, and press Enter to list the item.
    ''' </summary>
    Private Sub txtphysicalstock_KeyDown(sender As Object, e As KeyEventArgs) Handles PhysicalStockTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            AddButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In decimal mode, only digits, control keys and one dot are allowed, with at most three
    ''' digits after the dot: Length minus IndexOf(".") for "12.345" is 6 - 2 = 4, which blocks a
    ''' further digit. The limit uses the whole text length, not the caret position. Otherwise only
    ''' digits and control keys pass.
    ''' </summary>
    Private Sub txtphysicalstock_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PhysicalStockTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
            End If
            If PhysicalStockTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If PhysicalStockTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                Dim decimallong As Integer = (PhysicalStockTextBox.Text.Length - PhysicalStockTextBox.Text.IndexOf("."))
                If decimallong = 4 Then
                    e.Handled = True
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index of the grid row last clicked; the remove menu item deletes this row.
    ''' </summary>
    Dim rowid As Integer
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick

        If e.RowIndex >= 0 Then
            ' Converts the screen mouse position to a point relative to the form's top-left
            ' corner, with 5 and 23 pixels subtracted, so the context menu opens near the pointer.
            Dim pointX As Integer = ((MousePosition.X - Me.Location.X) - 5)
            Dim pointy As Integer = ((MousePosition.Y - Me.Location.Y - 23))
            Dim loc As New Point(pointX, pointy)
            RowContextMenu.Show(Me, loc)
            rowid = ItemsGrid.CurrentCell.RowIndex

        End If

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveMenuItem.Click
        ' The removal is confirmed only when ConfirmActions is on, and No is the default button.
        If My.Forms.DashboardForm.ConfirmActions = True Then

            If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                Exit Sub

            End If

        End If
        ' Rows here are only ever added and never accepted, so Delete removes the row from the
        ' collection at once. The loop then renumbers Id from 1; for example, removing the second
        ' of four rows leaves Ids 1, 2 and 3.
        _stockTable.Rows(rowid).Delete()

        Dim c As Integer = 1
        Dim d As Integer = 0
        For Each r As DataRow In _stockTable.Rows
            _stockTable.Rows(d)("Id") = c
            c = c + 1
            d = d + 1
        Next

        ItemsGrid.DataSource = _stockTable
        ItemsGrid.ClearSelection()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
