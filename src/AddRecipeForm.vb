' Windows Forms editor for a recipe: a prepared item chosen from the product list, a cooking
' method, an active flag and a grid of ingredient rows held in an in-memory DataTable. The form
' opens in edit mode when the dashboard hands over a recipe id, which LoadRecipe reads from
' RecipeRegister and RecipeParticulars into that table; otherwise it starts empty for a new
' recipe. Two type-ahead lists filter product names as the user types, AddButton validates the
' entry and appends or merges ingredient rows, and SaveRecipe writes the header and all rows
' inside one SQL Server Compact transaction. On close, when the search recipes form is the owner,
' it is told whether a recipe was added or updated.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Globalization

Public Class AddRecipeForm

    Dim _connectionString As String
    Dim _connection As SqlCeConnection
    Dim _currencySymbol As String
    ''' <summary>
    ''' Id of the recipe being edited; empty means a new recipe, and SaveRecipe uses it to choose
    ''' between INSERT and UPDATE, which right to check, and whether old particulars are deleted
    ''' first.
    ''' </summary>
    Dim _recipeId As String
    ''' <summary>
    ''' Prepared item id read from the stored recipe; on update it is written back instead of
    ''' looking the item up again by the name in FinishItemTextBox.
    ''' </summary>
    Dim _recipeItemId As String
    Dim _amount As Decimal
    ''' <summary>
    ''' _savedItemName, _isSaved and _isUpdated are set only after a committed save and are read by
    ''' the Closing handler to pick the message sent to the search form.
    ''' </summary>
    Dim _savedItemName As String
    Dim _isSaved As Boolean
    Dim _isUpdated As Boolean
    Dim _isClosing As Boolean
    ''' <summary>
    ''' True while LoadRecipe fills the controls, so RawItemTextBox_TextChanged does not pop up
    ''' suggestions; LoadRecipe resets it at the end.
    ''' </summary>
    Dim _isLoading As Boolean
    Dim _productsTable As DataTable
    ''' <summary>
    ''' Both dictionaries map a product name as shown to its lower-case form, so filtering can do
    ''' case-insensitive substring matches without lowering every name on each keystroke;
    ''' _preparedItems holds only products of type Prepared Item.
    ''' </summary>
    Dim _allItems As Dictionary(Of String, String)
    Dim _preparedItems As Dictionary(Of String, String)
    ''' <summary>
    ''' Set when a suggestion list is shown; the matching Leave handler consumes it once, so focus
    ''' moving from the text box into its own list does not hide the list.
    ''' </summary>
    Dim _finishListActive As Boolean
    Dim _rawListActive As Boolean
    Dim _hasProducts As Boolean

    ''' <summary>
    ''' Ingredient rows bound to IngredientsGrid; the Id column holds the 1-based position that is
    ''' saved as ItemSerialNo.
    ''' </summary>
    Friend _ingredientsTable As DataTable
    ''' <summary>
    ''' Row of the ingredient table picked by the last grid click, used by the remove and edit
    ''' actions.
    ''' </summary>
    Friend SelectedRowIndex As Integer
#Region "General Code"
    ''' <summary>
    ''' Fields are set before InitializeComponent, so they already hold values if designer code
    ''' raises events on the controls.
    ''' </summary>
    Sub New()
        _connectionString = BillingData.GetConnectionString()
        _connection = New SqlCeConnection(_connectionString)
        _currencySymbol = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
        _recipeId = String.Empty
        _recipeItemId = String.Empty
        _amount = Decimal.Zero
        _savedItemName = String.Empty
        _isSaved = False
        _isUpdated = False
        _isClosing = False
        _isLoading = False
        _productsTable = New DataTable
        _allItems = New Dictionary(Of String, String)
        _preparedItems = New Dictionary(Of String, String)
        _finishListActive = False
        _rawListActive = False
        _hasProducts = False
        _ingredientsTable = New DataTable
        ' Nothing assigned to an Integer gives 0, so the first row is the default selection.
        SelectedRowIndex = Nothing
        InitializeComponent()
    End Sub

    Private Sub AddRecipeForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The columns must exist before LoadRecipe or AddButton add rows, so the table is built
        ' first.
        BuildIngredientsTable()

        ' With auto-generation off, binding the DataTable shows only the grid columns already
        ' defined on the control.
        IngredientsGrid.AutoGenerateColumns = False
        IngredientsGrid.RowTemplate.Height = 30

        LoadAutoCompleteItems()

        ' DocumentNumber is a one-shot hand-off from the dashboard: it is read and then cleared,
        ' so a later opening of this form starts a new recipe. _isLoading is raised before
        ' LoadRecipe fills the text boxes.
        If My.Forms.DashboardForm.DocumentNumber <> String.Empty Then
            _recipeId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            _isLoading = True
            LoadRecipe(_recipeId)
        End If
    End Sub
#End Region

#Region "Dt Generate"
    ''' <summary>
    ''' Column order matters because AddButton and LoadRecipe add rows with positional values in
    ''' this order. Qty is a string, so both whole and decimal quantities are kept as typed.
    ''' </summary>
    Private Sub BuildIngredientsTable()
        _ingredientsTable.Columns.Add("Id", GetType(System.Int32))
        _ingredientsTable.Columns.Add("ItemId", GetType(System.Int32))
        _ingredientsTable.Columns.Add("ItemName", GetType(System.String))
        _ingredientsTable.Columns.Add("UoM", GetType(System.String))
        _ingredientsTable.Columns.Add("Qty", GetType(System.String))
        _ingredientsTable.Columns.Add("Description", GetType(System.String))
    End Sub
#End Region

#Region "AutoComplete"
    ''' <summary>
    ''' Fills both lookup dictionaries once from the products lookup table; when it has no rows
    ''' _hasProducts stays False and the suggestion handlers list nothing.
    ''' </summary>
    Private Sub LoadAutoCompleteItems()
        _productsTable = BillingData.LoadLookupTable("allrestroitems")
        If _productsTable.Rows.Count > 0 Then
            _hasProducts = True
        End If

        For Each row As DataRow In _productsTable.Rows
            ' Dictionary.Add throws if the same ProductName appears twice in the lookup table.
            _allItems.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)

            ' A null ProductType is skipped before comparing, so only rows typed exactly Prepared
            ' Item become candidates for the prepared item box.
            If Not row("ProductType") Is DBNull.Value Then
                If row("ProductType") = "Prepared Item" Then
                    _preparedItems.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Toggles the full raw-item list: a visible list is hidden, otherwise every product is listed.
    ''' Items are cleared first in both cases.
    ''' </summary>
    Private Sub ShowRawItemsImage_Click(sender As Object, e As EventArgs) Handles ShowRawItemsImage.Click
        RawItemsList.Items.Clear()
        If RawItemsList.Visible = True Then
            RawItemsList.Visible = False
        Else
            If _hasProducts = True Then
                RawItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _allItems
                    RawItemsList.Items.Add(item.Key)
                Next
                RawItemsList.EndUpdate()
                If RawItemsList.Items.Count > 0 Then
                    ' Height is 20 pixels per item below 20 items, e.g. 7 items give 140; from 20
                    ' items on it is capped at 245 so the list scrolls. Every list shown in this
                    ' form uses the same rule.
                    If RawItemsList.Items.Count < 20 Then
                        RawItemsList.Height = 20 * RawItemsList.Items.Count
                    Else
                        RawItemsList.Height = 245
                    End If
                    RawItemsList.Visible = True
                    ' The list is marked active before it takes focus, so RawItemTextBox_Leave
                    ' keeps it open when focus moves into it.
                    _rawListActive = True
                    RawItemsList.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the raw suggestions on each edit: the trimmed, lower-cased text is matched as a
    ''' substring of each lower-cased name, so any casing of the typed text finds the same names.
    ''' Whitespace-only text hides the list, and nothing runs while a recipe is loading.
    ''' </summary>
    Private Sub RawItemTextBox_TextChanged(sender As Object, e As EventArgs) Handles RawItemTextBox.TextChanged
        If _isLoading = False Then
            If Trim(RawItemTextBox.Text).Count > 0 Then
                RawItemsList.Items.Clear()
                If _hasProducts = True Then
                    Dim searchText As String = Trim(RawItemTextBox.Text).ToLower()
                    RawItemsList.BeginUpdate()
                    For Each item As KeyValuePair(Of String, String) In _allItems
                        If item.Value.Contains(searchText) Then
                            RawItemsList.Items.Add(item.Key)
                        End If
                    Next
                    RawItemsList.EndUpdate()
                    If RawItemsList.Items.Count > 0 Then
                        If RawItemsList.Items.Count < 20 Then
                            RawItemsList.Height = 20 * RawItemsList.Items.Count
                        Else
                            RawItemsList.Height = 245
                        End If
                        RawItemsList.Visible = True
                        _rawListActive = True
                    Else
                        ' No match hides the list; the items were already cleared above, so the
                        ' hidden list is empty.
                        RawItemsList.Visible = False
                    End If
                End If
            Else
                HideRawItemsList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding also clears the items, so the next time the list opens it is rebuilt from the
    ''' dictionary.
    ''' </summary>
    Private Sub HideRawItemsList()
        RawItemsList.Visible = False
        RawItemsList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Keyboard entry into the raw list: Tab jumps to quantity and closes the list, Down or
    ''' PageDown selects the first entry, and Up or PageUp selects the last. If the list is not
    ''' open, it is first filled with every product.
    ''' </summary>
    Private Sub RawItemTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RawItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            QuantityTextBox.Focus()
            HideRawItemsList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If RawItemsList.Visible = True Then
                RawItemsList.SelectedIndex = 0
                _rawListActive = True
                RawItemsList.Focus()
            Else
                ' Paths in this form that hide the list also leave it empty, so adding all
                ' products here does not duplicate entries.
                RawItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _allItems
                    RawItemsList.Items.Add(item.Key)
                Next
                RawItemsList.EndUpdate()
                If RawItemsList.Items.Count > 0 Then
                    If RawItemsList.Items.Count < 20 Then
                        RawItemsList.Height = 20 * RawItemsList.Items.Count
                    Else
                        RawItemsList.Height = 245
                    End If
                    RawItemsList.Visible = True
                    RawItemsList.SelectedIndex = 0
                    _rawListActive = True
                    RawItemsList.Focus()
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If RawItemsList.Visible = True Then
                RawItemsList.SelectedIndex = RawItemsList.Items.Count - 1
                _rawListActive = True
                RawItemsList.Focus()
            Else
                RawItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _allItems
                    RawItemsList.Items.Add(item.Key)
                Next
                RawItemsList.EndUpdate()
                If RawItemsList.Items.Count > 0 Then
                    If RawItemsList.Items.Count < 20 Then
                        RawItemsList.Height = 20 * RawItemsList.Items.Count
                    Else
                        RawItemsList.Height = 245
                    End If
                    RawItemsList.Visible = True
                    RawItemsList.SelectedIndex = RawItemsList.Items.Count - 1
                    _rawListActive = True
                    RawItemsList.Focus()
                End If
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the text box, moves to quantity and validates the
    ''' name, which also fills the unit; Escape only closes the list.
    ''' </summary>
    Private Sub RawItemsList_KeyDown(sender As Object, e As KeyEventArgs) Handles RawItemsList.KeyDown
        If e.KeyCode = Keys.Return Then
            RawItemTextBox.Text = RawItemsList.SelectedItem
            QuantityTextBox.Focus()
            ValidateRawItem()
            HideRawItemsList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideRawItemsList()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click picks a name only when an item is actually selected; the same validation as Enter
    ''' then runs.
    ''' </summary>
    Private Sub RawItemsList_MouseClick(sender As Object, e As MouseEventArgs) Handles RawItemsList.MouseClick
        If RawItemsList.Items.Count > 0 And RawItemsList.SelectedIndex > -1 Then
            RawItemTextBox.Text = RawItemsList.SelectedItem
            QuantityTextBox.Focus()

            ValidateRawItem()
            HideRawItemsList()
        End If
    End Sub

    ''' <summary>
    ''' The first leave after the list was shown is the move into the list, so the flag is cleared
    ''' and the list kept; any other leave hides it.
    ''' </summary>
    Private Sub RawItemTextBox_Leave(sender As Object, e As EventArgs) Handles RawItemTextBox.Leave
        If _rawListActive = True Then
            _rawListActive = False
        Else
            HideRawItemsList()
        End If
    End Sub

    ''' <summary>
    ''' Tab inside the list acts like Enter; IsInputKey marks Tab as an input key so the normal tab
    ''' navigation does not also run.
    ''' </summary>
    Private Sub RawItemsList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles RawItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            RawItemTextBox.Text = RawItemsList.SelectedItem
            QuantityTextBox.Focus()
            ValidateRawItem()
            HideRawItemsList()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Same filtering as the raw list but over prepared items only. This handler is not gated by
    ''' _isLoading, which is why LoadRecipe detaches it while it sets the text.
    ''' </summary>
    Private Sub FinishItemTextBox_TextChanged(sender As Object, e As EventArgs) Handles FinishItemTextBox.TextChanged
        If Trim(FinishItemTextBox.Text).Count > 0 Then
            FinishItemsList.Items.Clear()
            If _hasProducts = True Then

                Dim searchText As String = Trim(FinishItemTextBox.Text).ToLower()
                FinishItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _preparedItems
                    If item.Value.Contains(searchText) Then
                        FinishItemsList.Items.Add(item.Key)
                    End If
                Next
                FinishItemsList.EndUpdate()
                If FinishItemsList.Items.Count > 0 Then
                    If FinishItemsList.Items.Count < 20 Then
                        FinishItemsList.Height = 20 * FinishItemsList.Items.Count
                    Else
                        FinishItemsList.Height = 245
                    End If
                    FinishItemsList.Visible = True
                    _finishListActive = True
                Else
                    FinishItemsList.Visible = False

                End If
            End If
        Else
            HideFinishItemsList()
        End If
    End Sub

    Private Sub HideFinishItemsList()
        FinishItemsList.Visible = False
        FinishItemsList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Mirrors RawItemTextBox_KeyDown for the prepared-item list, with Tab moving to the remarks
    ''' box instead of quantity.
    ''' </summary>
    Private Sub FinishItemTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles FinishItemTextBox.KeyDown


        If e.KeyCode = Keys.Tab Then
            RemarksTextBox.Focus()
            HideFinishItemsList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If FinishItemsList.Visible = True Then
                FinishItemsList.SelectedIndex = 0
                _finishListActive = True
                FinishItemsList.Focus()
            Else
                FinishItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _preparedItems
                    FinishItemsList.Items.Add(item.Key)
                Next
                FinishItemsList.EndUpdate()
                If FinishItemsList.Items.Count > 0 Then
                    If FinishItemsList.Items.Count < 20 Then
                        FinishItemsList.Height = 20 * FinishItemsList.Items.Count
                    Else
                        FinishItemsList.Height = 245
                    End If
                    FinishItemsList.Visible = True
                    FinishItemsList.SelectedIndex = 0
                    _finishListActive = True
                    FinishItemsList.Focus()
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If FinishItemsList.Visible = True Then
                FinishItemsList.SelectedIndex = FinishItemsList.Items.Count - 1
                _finishListActive = True
                FinishItemsList.Focus()
            Else
                FinishItemsList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _preparedItems
                    FinishItemsList.Items.Add(item.Key)
                Next
                FinishItemsList.EndUpdate()
                If FinishItemsList.Items.Count > 0 Then
                    If FinishItemsList.Items.Count < 20 Then
                        FinishItemsList.Height = 20 * FinishItemsList.Items.Count
                    Else
                        FinishItemsList.Height = 245
                    End If
                    FinishItemsList.Visible = True
                    FinishItemsList.SelectedIndex = FinishItemsList.Items.Count - 1
                    _finishListActive = True
                    FinishItemsList.Focus()
                End If
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub FinishItemsList_KeyDown(sender As Object, e As KeyEventArgs) Handles FinishItemsList.KeyDown
        If e.KeyCode = Keys.Return Then
            FinishItemTextBox.Text = FinishItemsList.SelectedItem
            RemarksTextBox.Focus()
            HideFinishItemsList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideFinishItemsList()
            e.Handled = True
        End If
    End Sub

    Private Sub FinishItemsList_MouseClick(sender As Object, e As MouseEventArgs) Handles FinishItemsList.MouseClick
        If FinishItemsList.Items.Count > 0 And FinishItemsList.SelectedIndex > -1 Then
            FinishItemTextBox.Text = FinishItemsList.SelectedItem
            RemarksTextBox.Focus()

            HideFinishItemsList()
        End If
    End Sub

    Private Sub FinishItemTextBox_Leave(sender As Object, e As EventArgs) Handles FinishItemTextBox.Leave
        If _finishListActive = True Then
            _finishListActive = False
        Else
            HideFinishItemsList()
        End If
    End Sub

    Private Sub FinishItemsList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles FinishItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            FinishItemTextBox.Text = FinishItemsList.SelectedItem
            RemarksTextBox.Focus()
            HideFinishItemsList()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from the prepared-item box moves to the active check box and closes the list; IsInputKey
    ''' stops the default tab navigation from also running.
    ''' </summary>
    Private Sub FinishItemTextBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles FinishItemTextBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ActiveCheckBox.Focus()
            HideFinishItemsList()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes into QuantityTextBox by the dashboard's decimal setting; control
    ''' characters such as Backspace always pass.
    ''' </summary>
    Private Sub QuantityTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
            End If
            ' A second decimal point is refused.
            If ((QuantityTextBox.Text.Contains(".")) And (e.KeyChar = ".")) = True Then
                e.Handled = True
            End If
            ' Once three digits follow the point, more digits are refused: for 12.345 the length 6
            ' minus the point index 2 equals 4.
            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        Else
            ' Without decimal quantities only digits and control keys pass.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If

        End If
    End Sub
#End Region

#Region "Item Add"
    ''' <summary>
    ''' Adds the typed raw item to the ingredient table, or merges it into the existing row of the
    ''' same product. Either the Add or the Update right is enough.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        If UserRights.IsAllowed("recipe_master", "Add") = False And UserRights.IsAllowed("recipe_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The name is title-cased before lookup, so the stored ItemName and the existence check
        ' both use the normalized form.
        Dim itemName As String = AppUtilities.ToTitleCase(Trim(RawItemTextBox.Text))
        Dim unit As String = Trim(UomTextBox.Text)
        Dim quantity As String = Trim(QuantityTextBox.Text)
        Dim description As String = Trim(DescriptionTextBox.Text)

        ' Val returns 0 for text that does not start with a number, so 0, 0.0 and a lone point all
        ' count as a missing quantity. Error icons are set per field before the single message.
        If itemName = "" OrElse quantity = "" OrElse Val(quantity) = 0 Then
            If itemName = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            If quantity = "" Or CDec(Val(quantity)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ProductErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
        End If

        If DatabaseChecks.ProductNameExists(itemName) = False Then
            ProductErrorIcon.Visible = True
            MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", Trim(RawItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            RawItemTextBox.Focus()
            Exit Sub
        Else
            ProductErrorIcon.Visible = False
        End If

        Dim itemId As String = BillingData.GetProductIdByName(itemName)

        Dim serialNo As Integer
        ' The serial number is the next 1-based position: with 3 rows the new row gets 4.
        If _ingredientsTable.Rows.Count <= 0 Then
            serialNo = 1
        Else
            serialNo = _ingredientsTable.Rows.Count + 1
        End If

        Dim existingIndex As Integer = 0

        ' Select finds a row with this ItemId; FirstOrDefault gives Nothing when there is none,
        ' and IndexOf then returns -1, which means a new row. The id is placed unquoted in the
        ' filter text, so it is compared as a number.
        existingIndex = _ingredientsTable.Rows.IndexOf(_ingredientsTable.Select(String.Format("ItemId = {0}", itemId)).FirstOrDefault())

        If existingIndex < 0 Then
            _ingredientsTable.Rows.Add(serialNo, CInt(itemId), itemName, unit, quantity, description)
        Else
            ' Merging adds the quantities: an existing 2 plus an entered 1.5 gives 3.5 in decimal
            ' mode. The existing row's unit and description are kept and the typed ones are
            ' discarded.
            If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                _ingredientsTable.Rows(existingIndex)("Qty") = CDec(quantity) + CDec(_ingredientsTable.Rows(existingIndex)("Qty"))
            Else
                _ingredientsTable.Rows(existingIndex)("Qty") = CInt(quantity) + CInt(_ingredientsTable.Rows(existingIndex)("Qty"))
            End If
        End If

        ' Rebinding and scrolling to the last row keep the newest ingredient in view.
        IngredientsGrid.DataSource = _ingredientsTable
        IngredientsGrid.ClearSelection()
        IngredientsGrid.FirstDisplayedScrollingRowIndex = IngredientsGrid.RowCount - 1

        ClearItemFields()

        RawItemTextBox.Focus()
    End Sub

    Private Sub ClearItemFields()
        RawItemTextBox.Text = ""
        UomTextBox.Text = ""
        QuantityTextBox.Text = ""
        DescriptionTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the shared ingredient table and clears the selection; being Public, it
    ''' can be called from outside the form after the table changes.
    ''' </summary>
    Public Sub RefreshIngredientsGrid()
        IngredientsGrid.DataSource = _ingredientsTable
        IngredientsGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Normalizes a chosen raw item: it title-cases the text, then fills the unit if the product
    ''' exists, or clears all item fields and returns focus to the name if it does not. Empty text
    ''' is left alone.
    ''' </summary>
    Private Sub ValidateRawItem()

        If Trim(RawItemTextBox.Text) <> "" Then
            RawItemTextBox.Text = AppUtilities.ToTitleCase(Trim(RawItemTextBox.Text))
            If DatabaseChecks.ProductNameExists(Trim(RawItemTextBox.Text)) Then
                LoadItemUnit(Trim(RawItemTextBox.Text))
            Else
                UomTextBox.Text = ""
                QuantityTextBox.Text = ""
                DescriptionTextBox.Text = ""
                RawItemTextBox.Text = ""
                RawItemTextBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads UoM for the named, non-deleted product on the shared connection, which must be closed
    ''' on entry because it is opened here and closed at the end. A missing UoM gives an empty unit;
    ''' quantity defaults to 1 only when the box is empty, so a typed quantity survives reselecting
    ''' the item.
    ''' </summary>
    Private Sub LoadItemUnit(value As String)
        _connection.Open()
        Dim query As String = "Select Id, UoM from ProductMaster where ProductName = @ProductName and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("ProductName", value)
        Dim reader As SqlCeDataReader = command.ExecuteReader
        If reader.Read = True Then
            If Not reader("UoM") Is DBNull.Value Then UomTextBox.Text = reader("UoM").ToString Else UomTextBox.Text = ""

            If Trim(QuantityTextBox.Text) = "" Then QuantityTextBox.Text = "1"

        Else
            UomTextBox.Text = ""
            QuantityTextBox.Text = ""
            DescriptionTextBox.Text = ""
            RawItemTextBox.Text = ""
            RawItemTextBox.Focus()
        End If
        reader.Close()
        _connection.Close()
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' The button passes Save, which makes SaveRecipe close the form after a successful commit.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        SaveRecipe("Save")
    End Sub

    ''' <summary>
    ''' A new recipe (empty _recipeId) needs the Add right and an update needs the Update right,
    ''' each with an optional confirmation. The prepared item and at least one grid row are then
    ''' required, and the header plus every ingredient row are written in one transaction.
    ''' </summary>
    Private Sub SaveRecipe(action As String)
        If _recipeId = String.Empty Then
            If UserRights.IsAllowed("recipe_master", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save new recipe?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If UserRights.IsAllowed("recipe_master", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update recipe?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Dim isMissing As Boolean = False
        If Trim(FinishItemTextBox.Text) = "" Then
            isMissing = True
            If Trim(FinishItemTextBox.Text) = "" Then
                FinishErrorIcon.Visible = True
            Else
                FinishErrorIcon.Visible = False
            End If
        End If

        If isMissing = True Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' The prepared item name is checked as typed, while the name saved below is
            ' title-cased.
            If DatabaseChecks.ProductNameExists(Trim(FinishItemTextBox.Text)) = False Then
                FinishErrorIcon.Visible = True
                MessageBox.Show(String.Format("Invalid Prepared Item Name '{0}'!!", Trim(FinishItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FinishItemTextBox.Focus()
                Exit Sub
            Else
                FinishErrorIcon.Visible = False
            End If

            If IngredientsGrid.RowCount <= 0 Then
                RawItemTextBox.Focus()
                MessageBox.Show("Please add atleast one ingredient in recipe!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim itemId As String = String.Empty

            ' For a new recipe the id comes from the title-cased name; on update the id loaded
            ' with the recipe is reused, so editing the text alone does not change the saved
            ' ItemId.
            Dim preparedItemName As String = AppUtilities.ToTitleCase(Trim(FinishItemTextBox.Text))
            If _recipeId = String.Empty Then
                itemId = BillingData.GetProductIdByName(preparedItemName)
            Else
                itemId = _recipeItemId
            End If

            Dim cookingMethod As String = Trim(RemarksTextBox.Text)

            ' The check box maps to the stored text ACTIVE or NOT ACTIVE, the same two values
            ' LoadRecipe reads back.
            Dim status As String = "NOT ACTIVE"
            If ActiveCheckBox.Checked = True Then
                status = "ACTIVE"
            End If

            Dim recipeTranId As Integer
            Dim query As String = String.Empty

            ' Every command below shares this connection and transaction, so the header and all
            ' rows are committed together or rolled back together.
            _connection.Open()
            Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

            query = String.Empty
            If _recipeId = String.Empty Then
                query = query & "INSERT INTO RecipeRegister (ItemId, ItemName, CookingMethod, Status, CreatedBy, CreatedOn) "
                query = query & "VALUES (@ItemId, @ItemName, @CookingMethod, @Status, @CreatedBy, @CreatedOn)"
            Else
                query = query & "Update RecipeRegister set ItemId = @ItemId, ItemName = @ItemName, CookingMethod = @CookingMethod, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If

            Using registerCommand As New SqlCeCommand
                registerCommand.Transaction = transaction
                registerCommand.Connection = _connection
                registerCommand.CommandType = CommandType.Text
                registerCommand.CommandText = query
                With registerCommand
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", preparedItemName)
                    .Parameters.AddWithValue("@CookingMethod", cookingMethod)
                    .Parameters.AddWithValue("@Status", status)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    .Parameters.AddWithValue("@Id", _recipeId)
                End With
                Try
                    registerCommand.ExecuteNonQuery()
                    ' For a new header, SELECT @@IDENTITY on the same connection returns the Id
                    ' just inserted, which then links every particular row; on update the existing
                    ' id is reused.
                    If _recipeId = String.Empty Then
                        registerCommand.CommandText = "Select @@IDENTITY"
                        recipeTranId = Convert.ToInt32(registerCommand.ExecuteScalar())
                    Else
                        recipeTranId = CInt(_recipeId)
                    End If
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exp As Exception
                        DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Recipe Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Recipe Save 4")
                    Exit Sub
                End Try
            End Using

            ' On update, all existing particulars are deleted and then rewritten from the grid, so
            ' removals and reordering take effect; the grid table is treated as the full new list.
            If _recipeId <> String.Empty Then
                query = String.Empty
                query = query & "Delete from RecipeParticulars where RecipeTranId = @Id"
                Using deleteCommand As New SqlCeCommand
                    deleteCommand.Transaction = transaction
                    deleteCommand.Connection = _connection
                    deleteCommand.CommandType = CommandType.Text
                    deleteCommand.CommandText = query
                    With deleteCommand
                        .Parameters.AddWithValue("@Id", _recipeId)
                    End With
                    Try
                        deleteCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch exp As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Recipe Save 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Recipe Save 5")
                        Exit Sub
                    End Try
                End Using
            End If


            Dim serialNo As String = String.Empty
            Dim ingredientItemId As String = String.Empty
            Dim ingredientName As String = String.Empty
            Dim unit As String = String.Empty
            Dim quantity As String = String.Empty
            Dim description As String = String.Empty

            query = String.Empty
            query = query & "INSERT INTO RecipeParticulars (RecipeTranId, ItemSerialNo, ItemId, ItemName, Qty, Unit, Description) "
            query = query & "VALUES (@RecipeTranId, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @Description)"
            ' One insert per grid row in table order; ItemSerialNo comes from the Id column, which
            ' holds the row's position.
            For Each r As DataRow In _ingredientsTable.Rows
                serialNo = r("Id").ToString()
                ingredientItemId = r("ItemId").ToString()
                ingredientName = r("ItemName").ToString()
                unit = r("UoM").ToString()
                quantity = r("Qty").ToString()
                description = r("Description").ToString()

                Using particularCommand As New SqlCeCommand
                    particularCommand.Transaction = transaction
                    particularCommand.Connection = _connection
                    particularCommand.CommandType = CommandType.Text
                    particularCommand.CommandText = query
                    With particularCommand
                        .Parameters.AddWithValue("@RecipeTranId", recipeTranId)
                        .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                        .Parameters.AddWithValue("@ItemId", ingredientItemId)
                        .Parameters.AddWithValue("@ItemName", ingredientName)
                        .Parameters.AddWithValue("@Qty", quantity)
                        .Parameters.AddWithValue("@Unit", unit)
                        .Parameters.AddWithValue("@Description", description)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With
                    Try
                        particularCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch exp As Exception
                            DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Recipe Save 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Recipe Save 6")
                        Exit Sub
                    End Try
                End Using
            Next
            ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file
            ' at once rather than deferring it.
            transaction.Commit(CommitMode.Immediate)

            If _connection.State = ConnectionState.Open Then _connection.Close()

            ' The flags and saved name set here are what the Closing handler reads to build its
            ' message.
            If _recipeId = String.Empty Then
                _savedItemName = preparedItemName
                _isSaved = True
                DatabaseLogging.LogEvent(String.Format("Recipe of '{0}' saved successfully", preparedItemName), "User", "Recipe Save")
            Else
                _savedItemName = preparedItemName
                _isUpdated = True
                DatabaseLogging.LogEvent(String.Format("Recipe of '{0}' updated successfully", preparedItemName), "User", "Recipe Save")
            End If


            If action = "Save" Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the search recipes form owns this window, it is told whether an add or an update
    ''' happened and refreshes its list; the two conditions exclude each other, so at most one
    ''' message is shown. Controls and the ingredient table are then disposed.
    ''' </summary>
    Private Sub AddRecipeForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmsearchrecipes" Then
                If _isUpdated = False And _isSaved = True Then
                    My.Forms.SearchRecipesForm.ShowMessage("Recipe of '" & _savedItemName & "' added successfully!!")
                    My.Forms.SearchRecipesForm.RefreshList()
                End If

                If _isUpdated = True And _isSaved = False Then
                    My.Forms.SearchRecipesForm.ShowMessage("Recipe of '" & _savedItemName & "' updated successfully!!")
                    My.Forms.SearchRecipesForm.RefreshList()
                End If
            End If
        End If
        _isClosing = True
        DisposeResources()
    End Sub
#End Region

    ''' <summary>
    ''' Called from Closing, so these objects must not be used once the form starts closing.
    ''' </summary>
    Private Sub DisposeResources()
        FinishItemTextBox.Dispose()
        RawItemTextBox.Dispose()
        _ingredientsTable.Dispose()
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Escape returns focus to an owning search form and closes, PageDown
    ''' moves to the grid, and Ctrl+S and Ctrl+A go through the buttons so the same checks run.
    ''' </summary>
    Private Sub AddRecipeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchrecipes" Then
                    My.Forms.SearchRecipesForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Then
            IngredientsGrid.Focus()
            e.Handled = True
        ElseIf ((e.KeyCode = Keys.S) And (e.Modifiers = Keys.Control)) = True Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf ((e.KeyCode = Keys.A) And (e.Modifiers = Keys.Control)) = True Then
            AddButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Removes the row picked by the last grid click from the table only; the database changes when
    ''' the recipe is saved. Rows added with Rows.Add are still in the Added state, so Delete drops
    ''' them from the collection at once, and the loop then renumbers Id as 1, 2, 3 in order.
    ''' </summary>
    Private Sub RemoveMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveMenuItem.Click
        Dim serialNo As Integer
        Dim index As Integer
        If MessageBox.Show("Are you sure to remove selected particular?" _
                     & Environment.NewLine & Environment.NewLine _
                     & "Note : You need to save this recipe to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            _ingredientsTable.Rows(SelectedRowIndex).Delete()

            serialNo = 1
            index = 0
            For Each r As DataRow In _ingredientsTable.Rows
                _ingredientsTable.Rows(index)("Id") = serialNo

                serialNo = serialNo + 1
                index = index + 1
            Next
            index = 0

            IngredientsGrid.DataSource = _ingredientsTable
            IngredientsGrid.ClearSelection()

            MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub HideSuggestionLists()
        If FinishItemsList.Visible = True Then HideFinishItemsList()
        If RawItemsList.Visible = False Then
            HideRawItemsList()
        End If
    End Sub

#Region "Panel Clicks"
    Private Sub RecipeInfoGroup_Click(sender As Object, e As EventArgs) Handles RecipeInfoGroup.Click
        HideSuggestionLists()
    End Sub

    Private Sub IngredientsGroup_Click(sender As Object, e As EventArgs) Handles IngredientsGroup.Click
        HideSuggestionLists()
    End Sub

    Private Sub SaveGroup_Click(sender As Object, e As EventArgs) Handles SaveGroup.Click
        HideSuggestionLists()
    End Sub

    ''' <summary>
    ''' A list that loses focus hides itself unless focus went back to its own text box, where
    ''' typing keeps refining it.
    ''' </summary>
    Private Sub FinishItemsList_LostFocus(sender As Object, e As EventArgs) Handles FinishItemsList.LostFocus
        If FinishItemTextBox.Focused = False Then
            HideFinishItemsList()
        End If
    End Sub

    Private Sub RawItemsList_LostFocus(sender As Object, e As EventArgs) Handles RawItemsList.LostFocus
        If RawItemTextBox.Focused = False Then
            HideRawItemsList()
        End If
    End Sub

    Private Sub AddRecipeForm_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        HideSuggestionLists()
    End Sub
#End Region

#Region "Edit Recipe"
    ''' <summary>
    ''' Fills the form from a stored recipe: the header row from RecipeRegister, then the
    ''' non-deleted particulars ordered by Id, renumbered 1, 2, 3 in that order instead of using
    ''' their stored serial numbers. An empty id shows an error and closes the form.
    ''' </summary>
    Private Sub LoadRecipe(value As String)
        If value = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _connection.Open()
        Dim query As String = "Select * from RecipeRegister where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", value)
        Dim reader As SqlCeDataReader = command.ExecuteReader
        If reader.Read = True Then
            ' _recipeItemId keeps the stored item id, so an update writes it back even if the name
            ' shown is edited.
            If Not reader("ItemId") Is DBNull.Value Then
                _recipeItemId = reader("ItemId").ToString

                ' The TextChanged handler is detached while the name is set, so loading does not
                ' open the prepared-item suggestions.
                RemoveHandler FinishItemTextBox.TextChanged, AddressOf FinishItemTextBox_TextChanged
                FinishItemTextBox.Text = BillingData.GetProductNameById(reader("ItemId").ToString)
                AddHandler FinishItemTextBox.TextChanged, AddressOf FinishItemTextBox_TextChanged

            End If

            If Not reader("Status") Is DBNull.Value Then
                Dim status As String = reader("Status").ToString
                ' Any status other than ACTIVE, including unknown text, leaves the box unchecked;
                ' a null status leaves it as it was.
                Select Case status
                    Case "ACTIVE"
                        ActiveCheckBox.Checked = True
                    Case "NOT ACTIVE"
                        ActiveCheckBox.Checked = False
                    Case Else
                        ActiveCheckBox.Checked = False
                End Select
            End If

            If Not reader("CookingMethod") Is DBNull.Value Then RemarksTextBox.Text = reader("CookingMethod").ToString


            Me.Text = FinishItemTextBox.Text & " - Recipe"
        End If
        reader.Close()

        query = "SELECT * from RecipeParticulars where RecipeTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim particularsTable As New DataTable
        ' Particulars are read through a separate connection while the shared one is still open;
        ' the adapter opens and closes that connection itself.
        Using particularsConnection As New SqlCeConnection(_connectionString)
            Using particularsCommand As New SqlCeCommand(query, particularsConnection)
                particularsCommand.Parameters.AddWithValue("@Id", value)
                Using adapter As New SqlCeDataAdapter(particularsCommand)
                    adapter.Fill(particularsTable)
                End Using
            End Using
        End Using
        _connection.Close()

        Dim serialNo As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim quantity As String = String.Empty
        Dim description As String = String.Empty

        For Each r As DataRow In particularsTable.Rows
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            quantity = String.Empty
            description = String.Empty

            itemId = r("ItemId").ToString()
            itemName = r("ItemName").ToString()
            unit = r("Unit").ToString()
            quantity = r("Qty").ToString()
            description = r("Description").ToString()
            ' CInt fails on an empty or non-numeric stored ItemId.
            _ingredientsTable.Rows.Add(serialNo, CInt(itemId), itemName, unit, quantity, description)
            serialNo += 1
        Next

        IngredientsGrid.DataSource = _ingredientsTable
        IngredientsGrid.ClearSelection()

        ' Clearing _isLoading turns raw-item suggestions back on now that the text boxes are
        ' filled.
        _isLoading = False
    End Sub
#End Region

    ''' <summary>
    ''' A click on any data row opens the item menu near the mouse and records the clicked row for
    ''' the remove and edit actions. The point is the screen mouse position minus the form location
    ''' and fixed offsets, giving coordinates relative to the form.
    ''' </summary>
    Private Sub IngredientsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles IngredientsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuPoint As New Point(x, y)

            ItemContextMenu.Show(Me, menuPoint)
            SelectedRowIndex = IngredientsGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Double-click opens the particular editor modally for the clicked row; SelectedRowIndex is
    ''' set first so the form and the editor agree on the row.
    ''' </summary>
    Private Sub IngredientsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles IngredientsGrid.CellDoubleClick

        If e.RowIndex >= 0 Then
            SelectedRowIndex = e.RowIndex
            With New EditRecipeParticularForm
                .RowIndex = SelectedRowIndex
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The menu's edit action reuses the row stored by the last cell click.
    ''' </summary>
    Private Sub EditParticularMenuItem_Click(sender As Object, e As EventArgs) Handles EditParticularMenuItem.Click
        With New EditRecipeParticularForm
            .RowIndex = SelectedRowIndex
            .ShowDialog()
        End With
    End Sub

End Class
