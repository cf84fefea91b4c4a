' Lets a user create a store item from an existing active product, or edit an existing store item,
' and writes it to OnlineStoreItems along with its category links in OnlineStoreItemCategories. On
' load the form fills its lookups: active products for the name suggestions, category tokens from
' the caller's _categoryTable, and brands. When _editingItemId is set, it then reads that row and
' locks the name. Choosing a product from the suggestions, with Tab or Enter, or through the
' search dialog pulls its details from ProductMaster. Saving validates the fields and checks
' rights and the item limit, then writes the item and any category changes in one transaction on
' the shared connection con.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class StoreItemForm

    ''' <summary>
    ''' Read once per form instance; methods that open their own connection in a Using block reuse
    ''' this string.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used by loadproductdetails, loadcorrectproduct, ItemNameExists and
    ''' SaveButton_Click. Each opens it at the start and closes it at the end, so these run one
    ''' after another and never inside each other, because opening an already open connection
    ''' throws.
    ''' </summary>
    Dim con As New SqlCeConnection(connstring)
    ''' <summary>
    ''' Set by the caller before showing the form. An empty value means the form adds a new item;
    ''' any other value is the OnlineStoreItems Id to load and update.
    ''' </summary>
    Friend _editingItemId As String = String.Empty
    Friend _itemReference As String = String.Empty
    ''' <summary>
    ''' ItemId column of the edited row, filled by loadcorrectproduct and used there to look up the
    ''' item's existing category links.
    ''' </summary>
    Friend _itemId As String = String.Empty
    ''' <summary>
    ''' Unit of measure copied from ProductMaster by loadproductdetails and written to Unit only on
    ''' insert; a null UoM keeps whatever value was there before.
    ''' </summary>
    Private _uom As String = String.Empty
    Friend _referenceCode As String = String.Empty
    Private _updateonlinestoreitem As Boolean = False
    ''' <summary>
    ''' Cleared on every name change; ItemNameBox_PreviewKeyDown acts on Tab only while this is
    ''' False.
    ''' </summary>
    Private _keyhit As Boolean = False
    Private _itementered As Boolean = False
    Private _allowenterproducttextbox As Boolean = False
    ''' <summary>
    ''' Set by the caller. Values 0 and 1 show upgrade labels in place of the additional info,
    ''' instructions and return policy editors and cap the description at 2000 characters; 2 and 3
    ''' load and save those editors.
    ''' </summary>
    Friend _itemMode As Integer = 0
    Private _oldproductlist As New DataTable
    ''' <summary>
    ''' Key is the product name as displayed, value is its lowercase copy used for case-insensitive
    ''' matching. ProductName values must be unique, since Dictionary.Add throws on a repeated key.
    ''' </summary>
    Private _productitemdic As New Dictionary(Of String, String)
    ''' <summary>
    ''' Raised whenever focus is about to move into the suggestion list, so that the next Leave of
    ''' ItemNameBox keeps the list open; ItemNameBox_Leave clears it again.
    ''' </summary>
    Private _itemhitcode As Boolean = False
    ''' <summary>
    ''' True only when at least one active product was loaded; without it, typing shows no
    ''' suggestions.
    ''' </summary>
    Private _alloweditem As Boolean = False
    ''' <summary>
    ''' Filled by the caller with Category and Id columns; loadcategorytokens turns each row into a
    ''' token, except rows whose Category is "Select".
    ''' </summary>
    Friend _categoryTable As New DataTable
    ''' <summary>
    ''' Token edit value captured after an item loads. Save rewrites the category links only when
    ''' the current value differs; for a new item it stays empty, so any chosen category triggers
    ''' the write.
    ''' </summary>
    Private _prevcategoryname As String = String.Empty
    ''' <summary>
    ''' Non-deleted OnlineStoreCategories rows ordered by Id, refilled on Load and again on Shown.
    ''' </summary>
    Dim _productcategorytable As New DataTable
    ''' <summary>
    ''' ProductBundle value of the edited item, replaced when the collection dialog returns OK; an
    ''' empty value is saved as NULL.
    ''' </summary>
    Dim _prevppb As String = String.Empty
    ''' <summary>
    ''' RecommendedColl value of the edited item, handled the same way as _prevppb.
    ''' </summary>
    Dim _prevpsf As String = String.Empty
    Dim _prevprompq As String = String.Empty
    ''' <summary>
    ''' Set by any change to StockQuantityBox, including the one loadcorrectproduct makes when it
    ''' fills a stored StockQty. It is saved as SyncInventory and cleared after a successful save.
    ''' </summary>
    Private _initialstocksync As Boolean = False

    Private Sub StoreItemForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Products and tokens load before loadcorrectproduct, so the comma-separated ids it puts
        ' in EditValue match tokens that already exist.
        loadproduct()
        loadcategorytokens()
        loadcategorydetails()
        loadbrand()
        ' New items start with the first discount display option.
        ShowDiscountComboBox.SelectedIndex = 0
        ItemNameBox.Focus()

        ' In edit mode loadcorrectproduct calls disableupgradelabels itself, so this early exit
        ' skips only the duplicate call below.
        If _editingItemId <> String.Empty Then
            loadcorrectproduct(_editingItemId)
            CategoriesTokenEdit.Focus()
            Exit Sub
        End If

        disableupgradelabels()

    End Sub
    Private Sub StoreItemForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Re-reads the categories once the form is visible, replacing the table filled during
        ' Load.
        loadcategorydetails()

    End Sub
    'STORE CATEGORY TOKENS *************************
    Private Sub loadcategorytokens()
        ' BeginUpdate and EndUpdate batch the token adds so the editor redraws once.
        CategoriesTokenEdit.Properties.BeginUpdate()
        For Each dr As DataRow In _categoryTable.Rows
            If dr("Category").ToString() <> "Select" Then
                ' The token value is the category Id, so EditValue holds comma-separated Ids such
                ' as "5,9" rather than names.
                CategoriesTokenEdit.Properties.Tokens.AddToken(dr("Category").ToString(), dr("Id").ToString())
            End If
        Next
        CategoriesTokenEdit.Properties.EndUpdate()
        CategoriesTokenEdit.Properties.ShowDropDown = True
    End Sub
    'STORE CATEGORY LOADING *************************
    Private Sub loadcategorydetails()

        ' Uses its own connection in a Using block, leaving the shared con untouched and disposing
        ' this one even if the fill throws.
        Using con As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand("SELECT * from OnlineStoreCategories WHERE Deleted = 0 Order By Id ASC", con)
                Using da As New SqlCeDataAdapter(cmd)
                    ' A fresh table on each call keeps Fill from appending a second copy of the
                    ' rows when Shown reloads them.
                    _productcategorytable = New DataTable
                    da.Fill(_productcategorytable)
                End Using
            End Using
        End Using

    End Sub
    Private Sub loadbrand()
        BrandComboBox.BeginUpdate()
        ' Binding the lookup table selects its first brand; clearing Text afterwards leaves the
        ' box blank until the user or loadcorrectproduct sets it.
        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.EndUpdate()
        BrandComboBox.Text = ""
    End Sub
    'LOAD EXISTING ITEMS ************************************************
    Private Sub loadproduct()
        ' Active products from the "activeitem" lookup; they feed both the suggestion dictionary
        ' and the item-allowed flag.
        _oldproductlist = BillingData.LoadLookupTable("activeitem")

        If _oldproductlist.Rows.Count > 0 Then
            _alloweditem = True
        End If
        'for dic
        For Each dr As DataRow In _oldproductlist.Rows
            ' Each name is stored lowercased once here, so filtering while typing lowercases only
            ' the entered text.
            _productitemdic.Add(dr("ProductName").ToString(), dr("ProductName").ToString().ToLower())
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds the suggestion list on each keystroke from the products whose lowercase name
    ''' contains the trimmed, lowercased text.
    ''' </summary>
    Private Sub ItemNameBox_TextChanged(sender As Object, e As EventArgs) Handles ItemNameBox.TextChanged
        _keyhit = False
        _itementered = False
        ' Counting the characters of the trimmed text treats a box holding only spaces as empty,
        ' which hides the list.
        If System.Linq.Enumerable.Count(Trim(ItemNameBox.Text)) > 0 Then
            ListItems.Items.Clear()
            If _alloweditem = True Then
                Dim enteredtext As String = Trim(ItemNameBox.Text).ToLower()
                ListItems.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _productitemdic
                    ' Substring match, not prefix: typing "tea" or "Tea" lists "Green Tea" as well
                    ' as "Tea Bags".
                    If item.Value.Contains(enteredtext) Then
                        ListItems.Items.Add(item.Key)
                    End If
                Next
                ListItems.EndUpdate()

                If ListItems.Items.Count > 0 Then
                    ' The list grows 20 pixels per row up to four rows (three matches give 60) and
                    ' stays at 110 from five matches up.
                    If ListItems.Items.Count < 5 Then
                        ListItems.Height = 20 * ListItems.Items.Count
                    Else : ListItems.Height = 110

                    End If
                    ListItems.Visible = True
                    ' The list is visible, so the next Leave of the name box must not hide it.
                    _itemhitcode = True
                Else
                    ListItems.Visible = False
                End If
            End If
        Else : hide_list()

        End If

    End Sub
    Private Sub hide_list()
        ListItems.Visible = False
        ListItems.Items.Clear()
    End Sub
    Private Sub ItemNameBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemNameBox.KeyDown
        ' Tab moves straight to the categories and drops the suggestions instead of letting focus
        ' go to the list.
        If e.KeyCode = Keys.Tab Then
            CategoriesTokenEdit.Focus()
            hide_list()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            If ListItems.Visible = True Then
                ListItems.SelectedIndex = 0
                _itemhitcode = True
                ListItems.Focus()
                e.Handled = True
            Else
                ' With the list hidden, the same keys open it with every product, so the user can
                ' browse without typing.
                ListItems.BeginUpdate()

                For Each item As KeyValuePair(Of String, String) In _productitemdic
                    ListItems.Items.Add(item.Key)
                Next
                ListItems.EndUpdate()

                If ListItems.Items.Count > 0 Then
                    If ListItems.Items.Count < 5 Then
                        ListItems.Height = 20 * ListItems.Items.Count
                    Else : ListItems.Height = 110

                    End If
                    ListItems.Visible = True
                    ListItems.SelectedIndex = 0
                    _itemhitcode = True
                    ListItems.Focus()
                End If
                ' The key is consumed even when there are no products and nothing opens.
                e.Handled = True
            End If

        ElseIf e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            If ListItems.Visible = True Then
                ListItems.SelectedIndex = ListItems.Items.Count - 1
                _itemhitcode = True
                ListItems.Focus()
                e.Handled = True
            Else
                ListItems.BeginUpdate()

                For Each item As KeyValuePair(Of String, String) In _productitemdic
                    ListItems.Items.Add(item.Key)
                Next
                ListItems.EndUpdate()

                If ListItems.Items.Count > 0 Then
                    If ListItems.Items.Count < 5 Then
                        ListItems.Height = 20 * ListItems.Items.Count
                    Else : ListItems.Height = 110

                    End If
                    ListItems.Visible = True
                    ListItems.SelectedIndex = ListItems.Items.Count - 1
                    _itemhitcode = True
                    ListItems.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub ListItems_KeyDown(sender As Object, e As KeyEventArgs) Handles ListItems.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Setting Text fires TextChanged and rebuilds the suggestions, so hide_list runs last
            ' to drop them after the product details load.
            ItemNameBox.Text = ListItems.SelectedItem
            CategoriesTokenEdit.Focus()
            enterpressed_item()
            hide_list()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            hide_list()
            e.Handled = True
        End If
    End Sub
    Private Sub ListItems_MouseClick(sender As Object, e As MouseEventArgs) Handles ListItems.MouseClick
        ' Requires a selected row, so a click on empty space below the entries does nothing.
        If ListItems.Items.Count > 0 And ListItems.SelectedIndex > -1 Then
            ItemNameBox.Text = ListItems.SelectedItem
            enterpressed_item()
            CategoriesTokenEdit.Focus()
            hide_list()
        End If
    End Sub
    'Allow only numbers to be entered in Mrp
    Private Sub MrpBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpBox.KeyPress

        ' The first two tests reject any character other than a digit, a control key or a single
        ' dot. The last one limits decimals: with "12.5" the length 4 minus dot index 2 is 2, so a
        ' digit after the dot is accepted; with "12.50" it is 3, so a third decimal is refused.
        ' Digits before the dot are still allowed. Only typed keys pass through here; text set in
        ' code is not filtered.
        If Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
            'allow only numbers to enter(1232423)
            e.Handled = True

        ElseIf (MrpBox.Text.Contains(".") And e.KeyChar = ".") Then
            'allow only one dot in price(121212.12221)
            e.Handled = True

        ElseIf MrpBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                ' The decimal limit applies only when the caret is after the dot.
                If MrpBox.SelectionStart > MrpBox.Text.IndexOf(".") Then
                    If (MrpBox.Text.Length - MrpBox.Text.IndexOf(".")) = 3 Then
                        'allow only 2 decimal digits after dot(12121.12)
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub
    'Allow only numbers to be entered in Sale Price
    Private Sub SalePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceBox.KeyPress

        ' Same key rules as MrpBox_KeyPress: digits, control keys, one dot, at most two decimals.
        If Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
            'allow only numbers to enter(1232423)
            e.Handled = True

        ElseIf (SalePriceBox.Text.Contains(".") And e.KeyChar = ".") Then
            'allow only one dot in price(121212.12221)
            e.Handled = True

        ElseIf SalePriceBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") Then
                    If (SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".")) = 3 Then
                        'allow only 2 decimal digits after dot(12121.12)
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub
    'Enter Item *****************************************************************
    Private Sub ItemNameBox_Leave(sender As Object, e As EventArgs) Handles ItemNameBox.Leave
        ' The flag allows one Leave to pass, the one caused by focus moving into the list, and is
        ' then cleared.
        If _itemhitcode Then
            _itemhitcode = False
            Return
        Else
            hide_list()
        End If
    End Sub
    Private Sub ListItems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ListItems.PreviewKeyDown
        If e.KeyData = Keys.Tab Then ' You don't want the tab character inserted into the textbox so tell PreviewKeyDown that you will handle this and properly handle adding the tab
            ' Tab inside the list accepts the highlighted entry the same way Enter does.
            ItemNameBox.Text = ListItems.SelectedItem
            enterpressed_item()
            CategoriesTokenEdit.Focus()
            hide_list()
            e.IsInputKey = True ' This tells the dialogkey (what looks for the tab) that this keypress is used
        End If
    End Sub
    Private Sub ItemNameBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemNameBox.PreviewKeyDown
        ' Tab in the name box loads details for the typed name. Marking it as an input key lets it
        ' reach ItemNameBox_KeyDown, which also moves focus and hides the list, instead of the
        ' form's own Tab navigation.
        If Not _keyhit AndAlso e.KeyData = Keys.Tab Then
            enterpressed_item()
            CategoriesTokenEdit.Focus()
            hide_list()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' Normalises the typed name and fills the product fields when it matches a product. Unknown
    ''' names leave the fields unchanged; save later rejects them.
    ''' </summary>
    Private Sub enterpressed_item()
        If _allowenterproducttextbox = False Then
            If Not ItemNameBox.Text = "" Then
                ' Title-casing rewrites Text, which fires TextChanged and rebuilds the
                ' suggestions; every caller runs hide_list afterwards.
                ItemNameBox.Text = AppUtilities.ToTitleCase(Trim(ItemNameBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ItemNameBox.Text)) Then
                    loadproductdetails(Trim(ItemNameBox.Text))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the product-derived fields from the first active, non-deleted ProductMaster row with
    ''' this name. Each nullable column falls back to an empty box, and a missing product resets
    ''' every field and flag.
    ''' </summary>
    Private Sub loadproductdetails(ByVal productname As String)

        con.Open()
        Dim sql As String = "Select * from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        Dim cmd As New SqlCeCommand(sql, con)
        ' The value is bound as a parameter, so quotes in a product name need no escaping.
        cmd.Parameters.AddWithValue("ProductName", productname)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader

        If dr.Read Then
            If dr("UoM") IsNot DBNull.Value Then
                ' A null UoM leaves _uom as it was, so a product without a unit keeps the unit of
                ' the last product loaded.
                _uom = dr("UoM").ToString
            End If
            If dr("ProductCode") IsNot DBNull.Value Then
                ProductCodeBox.Text = dr("ProductCode").ToString
            Else
                ProductCodeBox.Text = ""
            End If
            If dr("PrintName") IsNot DBNull.Value Then
                StoreItemNameBox.Text = dr("PrintName").ToString
            Else
                StoreItemNameBox.Text = ""
            End If
            If dr("MRP") IsNot DBNull.Value Then
                MrpBox.Text = AppUtilities.FormatAmount(CDec(dr("MRP")))
            Else
                MrpBox.Text = ""
            End If
            If dr("SalePrice") IsNot DBNull.Value Then
                SalePriceBox.Text = AppUtilities.FormatAmount(CDec(dr("SalePrice")))
            Else
                SalePriceBox.Text = ""
            End If
            If dr("Description") IsNot DBNull.Value Then
                DescriptionEditor.Text = dr("Description").ToString
            Else
                DescriptionEditor.Text = ""
            End If

            ' The stock balance is looked up by the product's Id, not by its name.
            StockBalanceLabel.Text = "App Stock Balance : " + AppUtilities.FormatAmount(BillingData.GetItemStockBalance(CStr(dr("Id"))))
            StockBalanceLabel.Visible = True

        Else
            ' No matching product: every product field and flag is cleared and the stock line is
            ' hidden.
            ProductCodeBox.Text = ""
            StoreItemNameBox.Text = ""
            SalePriceBox.Text = ""
            MrpBox.Text = ""
            DescriptionEditor.Text = ""
            ShowDiscountComboBox.SelectedIndex = 0
            EnabledCheckBox.Checked = False
            HotDealCheckBox.Checked = False
            FeaturedCheckBox.Checked = False
            StockBalanceLabel.Visible = False
        End If

        dr.Close()
        con.Close()
    End Sub
    Private Sub StoreItemForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to OnlineStoreForm when this form has an owner, then closes without
        ' saving.
        If e.KeyCode = Keys.Escape Then
            If Owner IsNot Nothing Then
                My.Forms.OnlineStoreForm.Focus()
            End If
            Close()
            e.Handled = True
            Return
        End If
        ' Requires exactly Ctrl, so Ctrl+Shift+S does not save; PerformClick runs the same
        ' validation as a button click.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    'Load upgrade labels
    Private Sub disableupgradelabels()

        ' Modes 0 and 1 hide the extra editors behind upgrade labels; any other mode value shows
        ' the editors.
        If _itemMode = 0 Or _itemMode = 1 Then
            AdditionalInfoUpgradeLabel.Visible = True
            AdditionalInfoEditor.Visible = False
            InstructionsUpgradeLabel.Visible = True
            InstructionsEditor.Visible = False
            ReturnPolicyUpgradeLabel.Visible = True
            ReturnPolicyEditor.Visible = False
            Return
        End If

        AdditionalInfoUpgradeLabel.Visible = False
        AdditionalInfoEditor.Visible = True
        InstructionsUpgradeLabel.Visible = False
        InstructionsEditor.Visible = True
        ReturnPolicyUpgradeLabel.Visible = False
        ReturnPolicyEditor.Visible = True

    End Sub
    ''' <summary>
    ''' Loads one non-deleted OnlineStoreItems row by Id into the form, then its category links and
    ''' stock balance. If no row matches, the fields stay as they were and the category lookup runs
    ''' with an empty _itemId.
    ''' </summary>
    Private Sub loadcorrectproduct(ByVal itemid As String)
        Dim itemcode As String = String.Empty

        disableupgradelabels()

        con.Open()
        Dim sql As String = "Select * from OnlineStoreItems WHERE Deleted = 0 and Id = @Id"
        Dim cmd As New SqlCeCommand(sql, con)
        cmd.Parameters.AddWithValue("Id", itemid)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader

        If dr.Read Then

            ' The name is locked when editing, so the product search button is hidden and the name
            ' box width is set.
            ItemSearchButton.Visible = False
            ItemNameBox.Width = 244

            If dr("ProductBundle") IsNot DBNull.Value Then
                _prevppb = dr("ProductBundle").ToString()
            End If

            If dr("RecommendedColl") IsNot DBNull.Value Then
                _prevpsf = dr("RecommendedColl").ToString()
            End If

            If dr("Brand") IsNot DBNull.Value Then
                BrandComboBox.Text = dr("Brand").ToString()
            End If

            If dr("ShortDesc") IsNot DBNull.Value Then
                ShortDescriptionBox.Text = dr("ShortDesc").ToString()
            End If

            If dr("StockQty") IsNot DBNull.Value Then
                StockQuantityBox.Text = dr("StockQty").ToString()
                _prevprompq = StockQuantityBox.Text
            End If

            If dr("ItemName") IsNot DBNull.Value Then
                ' The handler is detached while the stored name is written, so filling the box
                ' opens no suggestion list; it is attached again right after.
                RemoveHandler ItemNameBox.TextChanged, AddressOf ItemNameBox_TextChanged

                ItemNameBox.Text = dr("ItemName").ToString

                AddHandler ItemNameBox.TextChanged, AddressOf ItemNameBox_TextChanged

                ItemNameBox.Enabled = False
                Me.Text = ItemNameBox.Text + " - Store Item Details"
            End If

            If dr("ItemCode") IsNot DBNull.Value Then
                ProductCodeBox.Text = dr("ItemCode").ToString
            End If
            ' The ItemId value serves twice: as _itemId for the category lookup and as itemcode
            ' for the stock balance at the end.
            If dr("ItemId") IsNot DBNull.Value Then
                'load existing store items image list
                itemcode = dr("ItemId").ToString
                _itemId = itemcode
            End If

            If dr("StoreItemName") IsNot DBNull.Value Then
                StoreItemNameBox.Text = dr("StoreItemName").ToString
            End If

            If dr("SalePrice") IsNot DBNull.Value Then
                SalePriceBox.Text = AppUtilities.FormatAmount(CDec(dr("SalePrice").ToString))
            End If

            If dr("MRP") IsNot DBNull.Value Then
                MrpBox.Text = AppUtilities.FormatAmount(CDec(dr("MRP").ToString))
            End If

            If dr("ShowDiscountIn") IsNot DBNull.Value Then
                ' The stored value maps to the combo index: 3 becomes index 2, and any other value
                ' is used directly, so 1 selects index 1. Save writes SelectedIndex back, so a
                ' value of 3 is stored as 2 after the next save.
                If Val(dr("ShowDiscountIn")) = 3 Then
                    ShowDiscountComboBox.SelectedIndex = 2
                Else : ShowDiscountComboBox.SelectedIndex = CInt(Val(dr("ShowDiscountIn")))
                End If
            Else
                ShowDiscountComboBox.SelectedIndex = 0
            End If


            If dr("Description") IsNot DBNull.Value Then

                ' The description may be stored as RTF, detected by the "{\rtf" marker, or as
                ' plain text. Save writes RtfText, so after any save it is stored as RTF.
                If dr("Description").ToString.Contains("{\rtf") Then
                    DescriptionEditor.RtfText = dr("Description").ToString()
                Else : DescriptionEditor.Text = dr("Description").ToString()
                End If

            End If
            ' The extra editors are read only in the modes that save them.
            If _itemMode = 2 Or _itemMode = 3 Then
                If dr("AdditionalInfo") IsNot DBNull.Value Then

                    AdditionalInfoEditor.RtfText = dr("AdditionalInfo").ToString()

                End If
                If dr("ReturnShippingPolicy") IsNot DBNull.Value Then
                    ReturnPolicyEditor.RtfText = dr("ReturnShippingPolicy").ToString
                End If
                If dr("Instructions") IsNot DBNull.Value Then
                    InstructionsEditor.RtfText = dr("Instructions").ToString()
                End If
            End If

            ' A null or false HotDeal leaves the box unchecked; the Featured, AskPrice, isOnSale
            ' and Enabled flags below follow the same rule.
            If dr("HotDeal") IsNot DBNull.Value Then
                If CBool(dr("HotDeal")) Then
                    HotDealCheckBox.Checked = True
                Else
                    HotDealCheckBox.Checked = False
                End If
            Else
                HotDealCheckBox.Checked = False
            End If

            If dr("Featured") IsNot DBNull.Value Then
                If CBool(dr("Featured")) Then
                    FeaturedCheckBox.Checked = True
                Else
                    FeaturedCheckBox.Checked = False
                End If
            Else
                FeaturedCheckBox.Checked = False
            End If

            If dr("AskPrice") IsNot DBNull.Value Then
                If CBool(dr("AskPrice")) Then
                    AskPriceCheckBox.Checked = True
                Else
                    AskPriceCheckBox.Checked = False
                End If
            Else
                AskPriceCheckBox.Checked = False
            End If

            'ONSALE
            If dr("isOnSale") IsNot DBNull.Value Then
                If CBool(dr("isOnSale")) Then
                    OnSaleCheckBox.Checked = True
                Else
                    OnSaleCheckBox.Checked = False
                End If
            Else
                OnSaleCheckBox.Checked = False
            End If


            If dr("Enabled") IsNot DBNull.Value Then
                If CBool(dr("Enabled")) Then
                    EnabledCheckBox.Checked = True
                Else
                    EnabledCheckBox.Checked = False
                End If
            Else
                EnabledCheckBox.Checked = False
            End If
        End If

        ' The reader and shared connection are closed before the category query, which opens its
        ' own connection.
        dr.Close()
        con.Close()

        'Load existing categories of the item
        Dim dtcatold As New DataTable
        Using con As New SqlCeConnection(connstring)
            ' The join keeps only live links whose category is also live, ordered by link Id so
            ' the tokens appear in the order they were added.
            Using cmd2 As New SqlCeCommand("SELECT * from OnlineStoreItemCategories IC, OnlineStoreCategories C WHERE IC.ItemId = @ItemId and IC.LeafCatId = C.Id and IC.Deleted = 0 and C.Deleted = 0 Order By IC.Id ASC", con)
                cmd2.Parameters.AddWithValue("ItemId", _itemId)
                Using da As New SqlCeDataAdapter(cmd2)
                    da.Fill(dtcatold)
                End Using
            End Using
        End Using

        Dim _focuslistold As String = String.Empty

        If dtcatold.Rows.Count > 0 Then

            For Each row As DataRow In dtcatold.Rows
                'TOKEN CODE
                If row("LeafCatId") IsNot DBNull.Value Then
                    ' Builds a list such as "5,9," from the category ids; the trailing comma is
                    ' removed below to give "5,9". With no links the string stays empty and the
                    ' editor shows no tokens.
                    _focuslistold = _focuslistold + row("LeafCatId").ToString + ","
                End If

            Next
        End If

        If _focuslistold.EndsWith(",") Then
            'strip the trailing comma for display purposes
            'and find the position of the last comma
            Dim lastcommaold As Integer = _focuslistold.LastIndexOf(",")
            'extract the leading section which we want to keep
            _focuslistold = _focuslistold.Substring(0, lastcommaold)
        End If

        ' These ids match the token values added in loadcategorytokens, so each one shows as its
        ' category name.
        CategoriesTokenEdit.EditValue = _focuslistold

        CategoriesTokenEdit.Properties.AutoHeightMode = CType(2, DevExpress.XtraEditors.TokenEditAutoHeightMode)
        ' Collapsed to one line while not focused; CategoriesTokenEdit_Enter expands it again.
        CategoriesTokenEdit.Properties.MaxExpandLines = 1

        ' The baseline for change detection in SaveButton_Click; category links are rewritten only
        ' if the value differs on save.
        _prevcategoryname = CategoriesTokenEdit.EditValue

        ImagesButton.Visible = True
        CollectionButton.Visible = True

        ' Uses the item's ItemId; when the row was missing, itemcode is empty.
        StockBalanceLabel.Text = "App Stock Balance : " + AppUtilities.FormatAmount(BillingData.GetItemStockBalance(itemcode))
        StockBalanceLabel.Visible = True

    End Sub
    ''' <summary>
    ''' Validates the form, then inserts or updates the store item and, if the categories changed,
    ''' replaces its category links, all in one transaction. On success it marks OnlineStoreForm as
    ''' changed, reports the result, and closes with DialogResult OK.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Required: at least one category, an item name, a store name, and a sale price that is
        ' not zero. Val gives 0 for "0.00" and for "", so both block saving.
        If CategoriesTokenEdit.EditValue = "" OrElse Trim(ItemNameBox.Text) = "" OrElse Trim(StoreItemNameBox.Text) = "" OrElse Trim(SalePriceBox.Text) = "" OrElse Val(SalePriceBox.Text) = 0 Then

            ' Each error icon is set on its own, so every missing field is flagged at once, not
            ' only the first.
            If CategoriesTokenEdit.EditValue = "" Then
                GroupErrorIcon.Visible = True
            Else : GroupErrorIcon.Visible = False

            End If

            If Trim(ItemNameBox.Text) = "" Then
                ItemNameErrorIcon.Visible = True
            Else : ItemNameErrorIcon.Visible = False

            End If

            If Trim(StoreItemNameBox.Text) = "" Then
                StoreNameErrorIcon.Visible = True
            Else : StoreNameErrorIcon.Visible = False

            End If

            If Trim(SalePriceBox.Text) = "" OrElse Val(SalePriceBox.Text) = 0 Then
                SalePriceErrorIcon.Visible = True
            Else : SalePriceErrorIcon.Visible = False

            End If

            ' The icons show in every case; the message box appears only when ConfirmActions is
            ' on.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return
        Else
            ItemNameErrorIcon.Visible = False
            StoreNameErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False

            ' MRP is optional, but when present it cannot be below the sale price: MRP 90 with
            ' price 100 is refused, while equal values pass.
            If Trim(MrpBox.Text) <> "" Then
                If Val(MrpBox.Text) < Val(SalePriceBox.Text) Then
                    MessageBox.Show("M.S.R.P. should be equal to or greater than sale price!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If

            ' The name must match an existing product, the same check enterpressed_item uses
            ' before loading details.
            If DatabaseChecks.ProductNameExists(Trim(ItemNameBox.Text)) = False Then

                ItemNameErrorIcon.Visible = True

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show("Invalid Product Name '" + Trim(ItemNameBox.Text) + "'!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                ItemNameBox.Focus()
                Return
            End If

            ' Editing needs the Update right and, with ConfirmActions on, a Yes; answering No
            ' returns without saving.
            If Not _editingItemId = String.Empty Then
                If Not UserRights.IsAllowed("online_store_item", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update store item '" + Trim(ItemNameBox.Text) + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                'no adding once store items reach the max items allowed
                If HasReachedItemLimit() = True Then
                    MessageBox.Show("You have reached limit for adding items to online store!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                If Not UserRights.IsAllowed("online_store_item", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to add store item '" + Trim(ItemNameBox.Text) + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                If ItemNameExists(Trim(ItemNameBox.Text)) = True Then
                    MessageBox.Show("Item Name Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ItemNameErrorIcon.Visible = True
                    ItemNameBox.Focus()
                    Return
                Else : ItemNameErrorIcon.Visible = False

                End If
            End If

            ' The product id found by name becomes ItemId on insert and keys the category links
            ' written below.
            Dim _productcode As String = BillingData.GetProductIdByName(Trim(ItemNameBox.Text))
            Dim _productname As String = Trim(ItemNameBox.Text)
            Dim _price As String = Trim(SalePriceBox.Text)
            Dim _mrp As String = Trim(MrpBox.Text)
            Dim _storeproductname As String = Trim(StoreItemNameBox.Text)
            ' The combo's SelectedIndex is saved as ShowDiscountIn; loadcorrectproduct maps it
            ' back.
            Dim _shoeod As String = ShowDiscountComboBox.SelectedIndex
            ' The description is always taken as RTF, whatever format it was loaded in.
            Dim _desc As String = Trim(DescriptionEditor.RtfText)
            Dim _sku As String = Trim(ProductCodeBox.Text)
            Dim _brand As String = Trim(BrandComboBox.Text)
            Dim _shortdesc As String = Trim(ShortDescriptionBox.Text)
            Dim _stock As String = Trim(StockQuantityBox.Text)
            ' These three stay empty, and are saved as NULL, unless the mode and editor content
            ' below fill them.
            Dim _addinfo As String = String.Empty
            Dim _retshipplypol As String = String.Empty
            Dim _instru As String = String.Empty

            Dim _enabled As Boolean = False
            Dim _synch As Boolean = True
            Dim _hotdeal As Boolean = False
            Dim _featured As Boolean = False
            Dim _ProdAskPricAppDisch As Boolean = False

            'ONSALE
            Dim _isOnSale As Boolean = False

            If OnSaleCheckBox.Checked = True Then
                _isOnSale = True
            End If

            'CHECK ASK PRICE CHECKBOX
            If AskPriceCheckBox.Checked = True Then
                _ProdAskPricAppDisch = True
            End If

            If EnabledCheckBox.Checked = True Then
                _enabled = True 'show item to visitor
            End If
            If HotDealCheckBox.Checked = True Then
                _hotdeal = True
            End If
            If FeaturedCheckBox.Checked = True Then
                _featured = True
            End If

            ' The extra editors are saved only in modes 2 and 3 and only when they hold text. An
            ' empty editor is stored as NULL. Other modes leave the stored values of an edited item.
            If _itemMode = 2 Or _itemMode = 3 Then
                If AdditionalInfoEditor.Text.Length > 0 Then
                    _addinfo = Trim(AdditionalInfoEditor.RtfText)
                End If
                If ReturnPolicyEditor.Text.Length > 0 Then
                    _retshipplypol = Trim(ReturnPolicyEditor.RtfText)
                End If
                If InstructionsEditor.Text.Length > 0 Then
                    _instru = Trim(InstructionsEditor.RtfText)
                End If
            End If

            ' All three groups of commands below join this transaction on the shared connection,
            ' so a failure in any of them rolls back everything written before it.
            con.Open()
            Dim transaction As SqlCeTransaction = con.BeginTransaction()

            Dim query As String = String.Empty
            If Not _editingItemId = String.Empty Then
                ' The update leaves ItemId, ItemName and Unit untouched, keeping the product link
                ' set at insert. UpdatedBy and UpdatedOn reuse the @CreatedBy and @CreatedOn
                ' parameters.
                query = query + "Update OnlineStoreItems set "
                query = query + "SyncInventory = @SyncInventory, "
                query = query + "RecommendedColl = @RecommendedColl, "
                query = query + "ProductBundle = @ProductBundle, "
                If _itemMode = 2 Or _itemMode = 3 Then
                    query = query + "Instructions = @Instructions, "
                    query = query + "ReturnShippingPolicy = @ReturnShippingPolicy, "
                    query = query + "AdditionalInfo = @AdditionalInfo, "
                End If
                query = query + "StockQty = @StockQty, "
                query = query + "ShortDesc = @ShortDesc, "
                query = query + "Brand = @Brand, "
                query = query + "SalePrice = @SalePrice, "
                query = query + "MRP = @MRP, "
                query = query + "ShowDiscountIn = @ShowDiscountIn, "
                query = query + "HotDeal = @HotDeal, "
                query = query + "Featured = @Featured, "
                query = query + "AskPrice = @AskPrice, "
                query = query + "Enabled = @Enabled, "
                query = query + "isOnSale = @isOnSale, "
                query = query + "Sync = @Sync, "
                query = query + "ItemCode = @ItemCode, "
                query = query + "StoreItemName = @StoreItemName, "
                query = query + "Description = @Description, "
                query = query + "UpdatedBy = @CreatedBy, "
                query = query + "UpdatedOn = @CreatedOn "
                query = query + "where Id = @Id"
            Else
                ' The insert writes every column; the extra editor columns are NULL unless mode 2
                ' or 3 filled them.
                query = query + "INSERT INTO OnlineStoreItems "
                query = query + "(ItemId, ItemName, Unit, SalePrice, MRP, ShowDiscountIn, HotDeal, Featured, AskPrice, Enabled, Sync, ItemCode, StoreItemName, Description, isOnSale, Brand, ShortDesc, StockQty, AdditionalInfo, ReturnShippingPolicy, Instructions, ProductBundle, RecommendedColl, SyncInventory, CreatedBy, CreatedOn) "
                query = query + "VALUES (@ItemId, @ItemName, @Unit, @SalePrice, @MRP, @ShowDiscountIn, @HotDeal, @Featured, @AskPrice, @Enabled, @Sync, @ItemCode, @StoreItemName, @Description, @isOnSale, @Brand, @ShortDesc, @StockQty, @AdditionalInfo, @ReturnShippingPolicy, @Instructions, @ProductBundle, @RecommendedColl, @SyncInventory, @CreatedBy, @CreatedOn)"
            End If


            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' Both statements share one parameter list built here; each statement refers
                    ' only to the names it contains.
                    .Parameters.AddWithValue("@Id", _editingItemId)
                    .Parameters.AddWithValue("@ItemId", _productcode)
                    .Parameters.AddWithValue("@ItemName", _productname)
                    .Parameters.AddWithValue("@ItemCode", _sku)
                    .Parameters.AddWithValue("@Unit", _uom)
                    .Parameters.AddWithValue("@SalePrice", _price)
                    ' Collection ids come from loadcorrectproduct or the collection dialog; an
                    ' empty string is stored as NULL.
                    If _prevpsf = String.Empty Then
                        .Parameters.AddWithValue("@RecommendedColl", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@RecommendedColl", _prevpsf)
                    End If

                    If _prevppb = String.Empty Then
                        .Parameters.AddWithValue("@ProductBundle", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ProductBundle", _prevppb)
                    End If

                    'Instructions
                    If _instru = "" Then
                        .Parameters.AddWithValue("@Instructions", DBNull.Value)
                    Else : .Parameters.AddWithValue("@Instructions", _instru)
                    End If
                    'Return Shipping
                    If _retshipplypol = "" Then
                        .Parameters.AddWithValue("@ReturnShippingPolicy", DBNull.Value)
                    Else : .Parameters.AddWithValue("@ReturnShippingPolicy", _retshipplypol)
                    End If
                    'Additional
                    If _addinfo = "" Then
                        .Parameters.AddWithValue("@AdditionalInfo", DBNull.Value)
                    Else : .Parameters.AddWithValue("@AdditionalInfo", _addinfo)
                    End If
                    'Stock
                    If _stock = "" Then
                        .Parameters.AddWithValue("@StockQty", DBNull.Value)
                    Else : .Parameters.AddWithValue("@StockQty", _stock)
                    End If
                    'ShortDesc
                    If _shortdesc = "" Then
                        .Parameters.AddWithValue("@ShortDesc", DBNull.Value)
                    Else : .Parameters.AddWithValue("@ShortDesc", _shortdesc)
                    End If

                    If _mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else : .Parameters.AddWithValue("@MRP", _mrp)
                    End If

                    If _brand = "" Then
                        .Parameters.AddWithValue("@Brand", DBNull.Value)
                    Else : .Parameters.AddWithValue("@Brand", _brand)
                    End If

                    ' The sale price, MRP and stock quantity are passed as the trimmed text the
                    ' key filters allowed.
                    .Parameters.AddWithValue("@ShowDiscountIn", _shoeod)
                    .Parameters.AddWithValue("@Description", _desc)
                    .Parameters.AddWithValue("@StoreItemName", _storeproductname)
                    .Parameters.AddWithValue("@HotDeal", _hotdeal)
                    .Parameters.AddWithValue("@Featured", _featured)
                    .Parameters.AddWithValue("@Enabled", _enabled)
                    .Parameters.AddWithValue("@AskPrice", _ProdAskPricAppDisch)

                    ' True if the stock box changed at any point since the form opened, including
                    ' when loadcorrectproduct filled it.
                    .Parameters.AddWithValue("@SyncInventory", _initialstocksync)

                    ' Sync is written as True on every save.
                    .Parameters.AddWithValue("@Sync", _synch)
                    .Parameters.AddWithValue("@isOnSale", _isOnSale)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' Typed as DateTime with the local time; it fills CreatedOn on insert and
                    ' UpdatedOn on update.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                End With

                ' On failure the transaction is rolled back and con closed before the error is
                ' shown and logged. If the rollback itself throws, that error is logged and the
                ' method returns at once.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OO Item Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Item Save")
                    Return
                End Try
            End Using

            'ADD/DEL CATEGORIES FOR ITEM IN TABLE
            If Not _prevcategoryname = CategoriesTokenEdit.EditValue Then
                query = "Update OnlineStoreItemCategories Set Sync = @Sync, Deleted = @Deleted where ItemId = @ItemId and Deleted = 0"
                Using command As New SqlCeCommand
                    With command
                        .Transaction = transaction
                        .Connection = con
                        .CommandType = CommandType.Text
                        .CommandText = query
                        With command
                            ' The links are keyed by the product id from GetProductIdByName, the
                            ' same value the insert wrote to ItemId.
                            .Parameters.AddWithValue("@ItemId", _productcode)
                            .Parameters.AddWithValue("@Sync", True)
                            .Parameters.AddWithValue("@Deleted", True)
                        End With

                        Try
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OO Item Save2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            End Try

                            If con.State = ConnectionState.Open Then
                                con.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Item Save2")
                            Return
                        End Try
                    End With
                End Using

                ' EditValue holds the comma-separated category ids; each piece becomes one link
                ' row.
                Dim splitcat() As String = CategoriesTokenEdit.EditValue.Split(New Char() {","c})
                query = "INSERT INTO OnlineStoreItemCategories "
                query = query + "(ItemId, LeafCatId, Sync, Deleted) "
                query = query + "VALUES (@ItemId, @LeafCatId, @Sync, @Deleted)"

                For Each item As String In splitcat
                    Using command As New SqlCeCommand
                        With command
                            .Transaction = transaction
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = query
                            With command
                                .Parameters.AddWithValue("@ItemId", _productcode)
                                .Parameters.AddWithValue("@LeafCatId", item)
                                .Parameters.AddWithValue("@Sync", True)
                                .Parameters.AddWithValue("@Deleted", False)
                            End With

                            Try
                                command.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OO Item Save2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return
                                End Try

                                If con.State = ConnectionState.Open Then
                                    con.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Item Save2")
                                Return
                            End Try
                        End With
                    End Using

                Next
            End If

            ' Immediate commit mode flushes the changes to the database file before the call
            ' returns.
            transaction.Commit(CommitMode.Immediate)
            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            ' State is reset so later work starts with no stock change pending.
            _updateonlinestoreitem = False
            ' Lets OnlineStoreForm know its item data changed after this dialog closes.
            My.Forms.OnlineStoreForm.DataChanged = True
            _initialstocksync = False

            'for add item exported to online store success message
            If _editingItemId = String.Empty Then
                MessageBox.Show("New Store Item '" + _productname + "' Added Successfully !!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent("'" + _productname + "' store item added successfully", "User", "OO Item Save")
            Else
                MessageBox.Show("Store Item '" + _productname + "' Updated Successfully !!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent("'" + _productname + "' store item updated successfully", "User", "OO Item Save")
            End If

            ' Callers showing the form as a dialog receive OK only after a successful save.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' True when a non-deleted store item has exactly this name. It uses the shared con, so it must
    ''' not run while that connection is open.
    ''' </summary>
    Public Function ItemNameExists(ByVal value As String) As Boolean
        con.Open()
        Dim sql As String = "Select ItemName from OnlineStoreItems where ItemName = @ItemName and Deleted = 0"
        Dim cmd As New SqlCeCommand(sql, con)
        cmd.Parameters.AddWithValue("ItemName", value)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            con.Close()
            Return True
        Else
            dr.Close()
            con.Close()
            Return False
        End If
    End Function
    'PRICE STUFF ***************************************************************************
    Private Sub checkdiscout()
        ' Shows the discount when MRP is above the sale price. With MRP 200 and price 150 the
        ' difference is 50 and 50 / 200 * 100 gives "25% OFF" plus the currency symbol and "50
        ' OFF". A difference of zero or less hides the label.
        Dim discamount As Decimal = Val(MrpBox.Text) - Val(SalePriceBox.Text)
        If discamount <= 0 Then 'no discount then leave
            DiscountInfoLabel.Visible = False
            Return
        End If
        ' A positive difference means MRP exceeds the sale price, which the key filters keep at
        ' zero or above, so the divisor is above zero here.
        Dim dispercent As Decimal = discamount / Val(MrpBox.Text) * 100
        DiscountInfoLabel.Text = Math.Round(dispercent, 2) & "% OFF" & "        " & Defaults.CurrencySymbol & " " & Val(MrpBox.Text) - Val(SalePriceBox.Text) & " OFF"
        DiscountInfoLabel.Visible = True
    End Sub
    ''' <summary>
    ''' A change to either price box recomputes the discount label.
    ''' </summary>
    Private Sub MrpBox_TextChanged(sender As Object, e As EventArgs) Handles MrpBox.TextChanged
        checkdiscout()
    End Sub
    Private Sub SalePriceBox_TextChanged(sender As Object, e As EventArgs) Handles SalePriceBox.TextChanged
        checkdiscout()
    End Sub
    'Load Product Search Form
    Private Sub ItemSearchButton_Click(sender As Object, e As EventArgs) Handles ItemSearchButton.Click
        loadproductdetail()
    End Sub
    ''' <summary>
    ''' Opens the product search dialog and, on OK with a selection, places the result in the name
    ''' box and loads its details. On cancel, focus returns to the name box.
    ''' </summary>
    Private Sub loadproductdetail()
        Dim productsearch As New ProductSearchForm
        If productsearch.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not productsearch._selectedItemId = String.Empty Then

                ' The handlers are detached while the text is set and the details load, so the
                ' change opens no suggestion list and triggers no Leave or KeyDown logic; all
                ' three are attached again afterwards.
                RemoveHandler ItemNameBox.KeyDown, AddressOf ItemNameBox_KeyDown
                RemoveHandler ItemNameBox.Leave, AddressOf ItemNameBox_Leave
                RemoveHandler ItemNameBox.TextChanged, AddressOf ItemNameBox_TextChanged

                ItemNameBox.Text = productsearch._selectedItemId

                loadproductdetails(productsearch._selectedItemId)
                AddHandler ItemNameBox.KeyDown, AddressOf ItemNameBox_KeyDown
                AddHandler ItemNameBox.Leave, AddressOf ItemNameBox_Leave
                AddHandler ItemNameBox.TextChanged, AddressOf ItemNameBox_TextChanged

            End If
        Else
            ItemNameBox.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The limit counts store items through GetOnlineStoreItemCount(0) and compares them with
    ''' OnlineStoreForm.PageSize; if the page size is 50, the fiftieth item blocks further adds.
    ''' </summary>
    Public Function HasReachedItemLimit() As Boolean
        If AppUtilities.GetOnlineStoreItemCount(0) >= My.Forms.OnlineStoreForm.PageSize Then
            Return True
        End If
        Return False
    End Function
    Private Sub LinkLabelGallery_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Access is refused only when the user has neither the Add nor the Update right; either
        ' one is enough. With And both rights are always evaluated.
        If Not UserRights.IsAllowed("online_store_item", "Add") And Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
#If False Then
        Dim imgpopup As New ItemImageForm
        imgpopup._itemId = _itemId
        imgpopup._storeId = _itemReference
        imgpopup.ShowDialog()
#End If
    End Sub
    Private Sub ImagesButton_Click(sender As Object, e As EventArgs) Handles ImagesButton.Click
        ' Same rights rule as the collection button: either Add or Update allows access.
        If Not UserRights.IsAllowed("online_store_item", "Add") And Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
#If False Then
        Dim imgpopup As New ItemImageForm
        imgpopup._itemId = _itemId
        imgpopup._storeId = _itemReference
        imgpopup._subscriptionLevel = _itemMode
        imgpopup._authToken = _referenceCode
        imgpopup.ShowDialog()
#End If
    End Sub
    Private Sub StockQuantityBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles StockQuantityBox.KeyPress

        ' Same key rules as the price boxes: digits, control keys, one dot, at most two decimals.
        If Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
            'allow only numbers to enter(1232423)
            e.Handled = True

        ElseIf (StockQuantityBox.Text.Contains(".") And e.KeyChar = ".") Then
            'allow only one dot in price(121212.12221)
            e.Handled = True

        ElseIf StockQuantityBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If StockQuantityBox.SelectionStart > StockQuantityBox.Text.IndexOf(".") Then
                    If (StockQuantityBox.Text.Length - StockQuantityBox.Text.IndexOf(".")) = 3 Then
                        'allow only 2 decimal digits after dot(12121.12)
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub CategoriesTokenEdit_Enter(sender As Object, e As EventArgs) Handles CategoriesTokenEdit.Enter
        ' While focused the editor can grow to three lines and accepts at most eight category
        ' tokens.
        CategoriesTokenEdit.Properties.AutoHeightMode = CType(2, DevExpress.XtraEditors.TokenEditAutoHeightMode)
        CategoriesTokenEdit.Properties.MaxExpandLines = 3
        CategoriesTokenEdit.Properties.MaxTokenCount = 8
    End Sub
    Private Sub CategoriesTokenEdit_Leave(sender As Object, e As EventArgs) Handles CategoriesTokenEdit.Leave
        ' On leaving, it collapses back to one line, the same height loadcorrectproduct sets.
        CategoriesTokenEdit.Properties.AutoHeightMode = CType(2, DevExpress.XtraEditors.TokenEditAutoHeightMode)
        CategoriesTokenEdit.Properties.MaxExpandLines = 1
    End Sub
    Private Sub CollectionButton_Click(sender As Object, e As EventArgs) Handles CollectionButton.Click
        If Not UserRights.IsAllowed("online_store_item", "Add") And Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The dialog starts from the current bundle and collection ids and writes them back only
        ' on OK. They reach the database only when the item itself is saved.
        Dim collecpopup As New AssociatedCollectionForm
        collecpopup._bundleIds = _prevppb
        collecpopup._tokenIds = _prevpsf
        collecpopup._subscriptionLevel = _itemMode

        If collecpopup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            _prevppb = collecpopup._bundleIds
            _prevpsf = collecpopup._tokenIds

        End If
    End Sub
    Private Sub StockQuantityBox_TextChanged(sender As Object, e As EventArgs) Handles StockQuantityBox.TextChanged

        ' Any change to the stock text, whether typed or set in code, marks inventory for syncing
        ' on the next save.
        _initialstocksync = True

    End Sub
    Private Sub StoreItemForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Disposes the form as it closes.
        MyBase.Dispose()
    End Sub
    Private Sub DescriptionEditor_TextChanged(sender As Object, e As EventArgs) Handles DescriptionEditor.TextChanged

        ' Modes 0 and 1 cap the description at 2000 characters, and every mode caps it at 10000.
        ' Truncating sets Text, which raises this handler once more, now within the limit, so it
        ' stops there.
        If (_itemMode = 0 Or _itemMode = 1) AndAlso DescriptionEditor.Text.Length > 2000 Then
            'exceeded
            DescriptionEditor.Text = DescriptionEditor.Text.Substring(0, 2000)
            Return

        End If

        If DescriptionEditor.Text.Length > 10000 Then
            'exceeded
            DescriptionEditor.Text = DescriptionEditor.Text.Substring(0, 10000)
            Return
        End If
    End Sub
    Private Sub InstructionsEditor_TextChanged(sender As Object, e As EventArgs) Handles InstructionsEditor.TextChanged
        ' The instructions editor is capped at 10000 characters in the same way.
        If InstructionsEditor.Text.Length > 10000 Then
            'exceeded
            InstructionsEditor.Text = InstructionsEditor.Text.Substring(0, 10000)
            Return
        End If
    End Sub
    Private Sub ReturnPolicyEditor_TextChanged(sender As Object, e As EventArgs) Handles ReturnPolicyEditor.TextChanged
        ' The return policy editor is capped at 10000 characters in the same way.
        If ReturnPolicyEditor.Text.Length > 10000 Then
            'exceeded
            ReturnPolicyEditor.Text = ReturnPolicyEditor.Text.Substring(0, 10000)
            Return
        End If
    End Sub
    Private Sub AdditionalInfoEditor_TextChanged(sender As Object, e As EventArgs) Handles AdditionalInfoEditor.TextChanged
        ' The additional info editor is capped at 10000 characters in the same way.
        If AdditionalInfoEditor.Text.Length > 10000 Then
            'exceeded
            AdditionalInfoEditor.Text = AdditionalInfoEditor.Text.Substring(0, 10000)
            Return
        End If
    End Sub
End Class
