' Collects several variants of one item (same base name, brand and group, differing by design,
' color, size and prices) into an in-memory DataTable shown in a grid, then saves them all to
' ProductMaster in one SQL Server Compact transaction. AddButton_Click validates the entry fields,
' builds the variant's full name from the base name plus design, color and size, checks it against
' the database and the pending table, and appends a row. ProcessButton_Click walks that table and
' inserts one product row and one opening-stock ItemRegister row per variant. On leaving the group
' and brand boxes, an unknown name can be added on the spot, and a group's HSN code and GST rate
' are filled in from GroupMaster. The form-level _connection serves every query method here; each
' opens it for its own work and closes it afterwards on its normal path, so those calls must not
' overlap.
Imports System.Data.SqlServerCe

Public Class ItemVariantForm

    ''' <summary>
    ''' Read once per form instance. _connection below is built from it, and BrandComboBox_LostFocus
    ''' opens a second, separate connection from the same string.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by LoadGroupTaxDetails, ProductExists, GroupExists, BrandExists,
    ''' BrandComboBox_LostFocus and ProcessButton_Click. Opening an already open connection throws,
    ''' so none of these may run while another holds it open.
    ''' </summary>
    Dim _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Pending variants not yet saved. AddButton_Click fills it, VariantsGrid binds to it,
    ''' ProcessButton_Click reads it row by row, and ResetForm empties it after a successful save.
    ''' </summary>
    Friend _variantTable As DataTable = New DataTable
    Friend _selectedVariantIndex As Integer = 0

    ''' <summary>
    ''' Row index recorded by VariantsGrid_CellClick and used by DeleteMenuItem_Click to pick the
    ''' row to remove.
    ''' </summary>
    Dim _selectedRowIndex As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets up the form in a fixed order: currency labels, group and brand lists, product type
    ''' (which fills the color and size lists), and the variant table's columns; grid settings come
    ''' last, before any data is bound.
    ''' </summary>
    Private Sub ItemVariantForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Me.SuspendLayout()
        Call SetCurrencySigns()

        Call LoadGroups()
        Call LoadBrands()

        ' Selecting the first product type raises SelectedIndexChanged when the index actually
        ' changes, which fills ColorComboBox and SizeComboBox through the Case Else branch with
        ' garment sizes.
        Me.ProductTypeComboBox.SelectedIndex = 0

        ' Must run only once per instance, since adding a column name that already exists throws;
        ' AddButton_Click and ProcessButton_Click rely on these exact names.
        Call CreateVariantTable()

        Me.ResumeLayout()

        ' With auto-generation off, the grid shows only the columns defined on the form, so
        ' binding _variantTable in AddButton_Click does not add a column for every table field.
        Me.VariantsGrid.AutoGenerateColumns = False
        Me.VariantsGrid.RowTemplate.Height = 30
        Me.VariantsGrid.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
    End Sub

    ''' <summary>
    ''' Defines the pending-variant rows. Id holds the 1-based serial assigned in AddButton_Click.
    ''' PurchasePrice and SalePrice are Decimal, so the text passed to Rows.Add is converted on
    ''' insert; both are required and never blank there. The optional fields stay strings and keep
    ''' "" for a blank entry, which ProcessButton_Click turns into DBNull.
    ''' </summary>
    Private Sub CreateVariantTable()
        _variantTable.Columns.Add("Id", GetType(Integer))
        _variantTable.Columns.Add("ItemName", GetType(String))
        _variantTable.Columns.Add("DesignNo", GetType(String))
        _variantTable.Columns.Add("Color", GetType(String))
        _variantTable.Columns.Add("Size", GetType(String))
        _variantTable.Columns.Add("UoM", GetType(String))
        _variantTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _variantTable.Columns.Add("SalePrice", GetType(Decimal))
        _variantTable.Columns.Add("MRP", GetType(String))
        _variantTable.Columns.Add("MinSaleprice", GetType(String))
        _variantTable.Columns.Add("ReorderLimit", GetType(String))
        _variantTable.Columns.Add("OpeningQty", GetType(String))
        _variantTable.Columns.Add("Discount", GetType(String))
    End Sub

    ''' <summary>
    ''' Shows Defaults.CurrencySymbol beside each of the four price boxes.
    ''' </summary>
    Private Sub SetCurrencySigns()

        Me.SalePriceSign.Text = Defaults.CurrencySymbol
        Me.PurchasePriceSign.Text = Defaults.CurrencySymbol
        Me.MrpSignLabel.Text = Defaults.CurrencySymbol
        Me.MinSalePriceSign.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Rebinds the group list from BillingData.LoadLookupTable("group"). The SelectedIndexChanged
    ''' handler is detached meanwhile, so the selection made by setting DataSource does not trigger
    ''' LoadGroupTaxDetails. Text is then cleared so no group appears chosen; callers that want to
    ''' keep a name must save it first and set it back, as GroupComboBox_Leave does.
    ''' </summary>
    Private Sub LoadGroups()
        Me.GroupComboBox.BeginUpdate()
        RemoveHandler Me.GroupComboBox.SelectedIndexChanged, AddressOf GroupComboBox_SelectedIndexChanged
        Me.GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        Me.GroupComboBox.ValueMember = "GroupName"
        Me.GroupComboBox.DisplayMember = "GroupName"
        Me.GroupComboBox.Text = ""
        AddHandler Me.GroupComboBox.SelectedIndexChanged, AddressOf GroupComboBox_SelectedIndexChanged
        Me.GroupComboBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rebinds the brand list and clears Text. BrandComboBox_LostFocus therefore sets the new brand
    ''' name back itself after calling this.
    ''' </summary>
    Private Sub LoadBrands()
        Me.BrandComboBox.BeginUpdate()

        Me.BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        Me.BrandComboBox.ValueMember = "BrandName"
        Me.BrandComboBox.DisplayMember = "BrandName"
        Me.BrandComboBox.Text = ""

        Me.BrandComboBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills HSN and GST from GroupMaster whenever a list item is picked. Blank or whitespace-only
    ''' text is ignored.
    ''' </summary>
    Private Sub GroupComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupComboBox.SelectedIndexChanged
        If Trim(Me.GroupComboBox.Text) <> "" Then
            LoadGroupTaxDetails(Trim(Me.GroupComboBox.Text))
        End If

    End Sub

    ''' <summary>
    ''' Reads the first GroupMaster row for the group. A null HSNCode clears HsnTextBox, but a null
    ''' IGSTRate leaves GstRateTextBox unchanged; an unknown group clears both. Only IGSTRate is
    ''' shown because ProcessButton_Click stores the entered rate as IGST and halves it for CGST and
    ''' SGST.
    ''' </summary>
    Private Sub LoadGroupTaxDetails(groupName As String)
        _connection.Open()
        Dim query As String = "select HSNCode, CGSTRate, SGSTRate, IGSTRate, CessRate from GroupMaster where GroupName = @GroupName"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("@GroupName", groupName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()

        If reader.Read Then
            If reader.Item("HSNCode") IsNot DBNull.Value Then
                Me.HsnTextBox.Text = reader.Item("HSNCode").ToString
            Else
                Me.HsnTextBox.Text = ""
            End If

            If reader.Item("IGSTRate") IsNot DBNull.Value Then
                Me.GstRateTextBox.Text = reader.Item("IGSTRate").ToString
            End If
        Else
            Me.HsnTextBox.Text = ""
            Me.GstRateTextBox.Text = ""
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Replaces the size choices with letter sizes XS to XXXL, then even numeric sizes 24 to 40.
    ''' Used for product type index 1 and every index other than 2.
    ''' </summary>
    Private Sub Item_Size_Standard_Garments_Sizing()

        Me.SizeComboBox.Items.Clear()

        Me.SizeComboBox.Items.Add("XS")
        Me.SizeComboBox.Items.Add("S")
        Me.SizeComboBox.Items.Add("M")
        Me.SizeComboBox.Items.Add("L")
        Me.SizeComboBox.Items.Add("XL")

        Me.SizeComboBox.Items.Add("XXL")
        Me.SizeComboBox.Items.Add("XXXL")

        Me.SizeComboBox.Items.Add("24")
        Me.SizeComboBox.Items.Add("26")
        Me.SizeComboBox.Items.Add("28")
        Me.SizeComboBox.Items.Add("30")
        Me.SizeComboBox.Items.Add("32")
        Me.SizeComboBox.Items.Add("34")
        Me.SizeComboBox.Items.Add("36")
        Me.SizeComboBox.Items.Add("38")
        Me.SizeComboBox.Items.Add("40")
    End Sub

    ''' <summary>
    ''' Replaces the size choices with footwear sizes: small sizes from 2 up to 17, mostly in half
    ''' steps, then 39 to 50 with some two-number ranges such as "40-41".
    ''' </summary>
    Private Sub Item_Size_Standard_Footwear_Sizing()

        Me.SizeComboBox.Items.Clear()

        Me.SizeComboBox.Items.Add("2")
        Me.SizeComboBox.Items.Add("2.5")
        Me.SizeComboBox.Items.Add("3")
        Me.SizeComboBox.Items.Add("3.5")
        Me.SizeComboBox.Items.Add("4")
        Me.SizeComboBox.Items.Add("4.5")
        Me.SizeComboBox.Items.Add("5")
        Me.SizeComboBox.Items.Add("5.5")
        Me.SizeComboBox.Items.Add("6")
        Me.SizeComboBox.Items.Add("6.5")
        Me.SizeComboBox.Items.Add("7")
        Me.SizeComboBox.Items.Add("7.5")
        Me.SizeComboBox.Items.Add("8")
        Me.SizeComboBox.Items.Add("8.5")
        Me.SizeComboBox.Items.Add("9")
        Me.SizeComboBox.Items.Add("9.5")
        Me.SizeComboBox.Items.Add("10")
        Me.SizeComboBox.Items.Add("10.5")
        Me.SizeComboBox.Items.Add("11")
        Me.SizeComboBox.Items.Add("11.5")
        Me.SizeComboBox.Items.Add("12.5")
        Me.SizeComboBox.Items.Add("13")
        Me.SizeComboBox.Items.Add("13.5")
        Me.SizeComboBox.Items.Add("14")
        Me.SizeComboBox.Items.Add("14.5")
        Me.SizeComboBox.Items.Add("15")
        Me.SizeComboBox.Items.Add("15.5")
        Me.SizeComboBox.Items.Add("16")
        Me.SizeComboBox.Items.Add("17")

        Me.SizeComboBox.Items.Add("39")
        Me.SizeComboBox.Items.Add("40")
        Me.SizeComboBox.Items.Add("40-41")

        Me.SizeComboBox.Items.Add("41")
        Me.SizeComboBox.Items.Add("41-42")

        Me.SizeComboBox.Items.Add("42")
        Me.SizeComboBox.Items.Add("42-43")

        Me.SizeComboBox.Items.Add("43")
        Me.SizeComboBox.Items.Add("43-44")

        Me.SizeComboBox.Items.Add("44")
        Me.SizeComboBox.Items.Add("44-45")

        Me.SizeComboBox.Items.Add("45")
        Me.SizeComboBox.Items.Add("46")
        Me.SizeComboBox.Items.Add("47")
        Me.SizeComboBox.Items.Add("48")
        Me.SizeComboBox.Items.Add("49")
        Me.SizeComboBox.Items.Add("50")

    End Sub

    ''' <summary>
    ''' Replaces the color choices with a fixed list of named colors. Every product type reloads
    ''' this same list.
    ''' </summary>
    Private Sub Item_Color_Standard()

        Me.ColorComboBox.Items.Clear()
        Me.ColorComboBox.Items.Add("Alice Blue")
        Me.ColorComboBox.Items.Add("Amaranth")
        Me.ColorComboBox.Items.Add("Amber")
        Me.ColorComboBox.Items.Add("Amethyst")
        Me.ColorComboBox.Items.Add("Apricot")
        Me.ColorComboBox.Items.Add("Aquamarine")
        Me.ColorComboBox.Items.Add("Azure")
        Me.ColorComboBox.Items.Add("Baby Blue")
        Me.ColorComboBox.Items.Add("Beige")
        Me.ColorComboBox.Items.Add("Brick Red")
        Me.ColorComboBox.Items.Add("Black")
        Me.ColorComboBox.Items.Add("Blue")
        Me.ColorComboBox.Items.Add("Blue Green")
        Me.ColorComboBox.Items.Add("Blue Violet")
        Me.ColorComboBox.Items.Add("Blush")
        Me.ColorComboBox.Items.Add("Bronze")
        Me.ColorComboBox.Items.Add("Brown")
        Me.ColorComboBox.Items.Add("Burgundy")
        Me.ColorComboBox.Items.Add("Byzantium")
        Me.ColorComboBox.Items.Add("Carmine")
        Me.ColorComboBox.Items.Add("Cerise")
        Me.ColorComboBox.Items.Add("Cerulean")
        Me.ColorComboBox.Items.Add("Champagne")
        Me.ColorComboBox.Items.Add("Chartreuse Green")
        Me.ColorComboBox.Items.Add("Chocolate")
        Me.ColorComboBox.Items.Add("Cobalt Blue")
        Me.ColorComboBox.Items.Add("Coffee")
        Me.ColorComboBox.Items.Add("Copper")
        Me.ColorComboBox.Items.Add("Coral")
        Me.ColorComboBox.Items.Add("Crimson")
        Me.ColorComboBox.Items.Add("Cyan")
        Me.ColorComboBox.Items.Add("Desert Sand")
        Me.ColorComboBox.Items.Add("Electric Blue")
        Me.ColorComboBox.Items.Add("Emerald")
        Me.ColorComboBox.Items.Add("Erin")
        Me.ColorComboBox.Items.Add("Gold")
        Me.ColorComboBox.Items.Add("Gray")
        Me.ColorComboBox.Items.Add("Green")
        Me.ColorComboBox.Items.Add("Harlequin")
        Me.ColorComboBox.Items.Add("Indigo")
        Me.ColorComboBox.Items.Add("Ivory")
        Me.ColorComboBox.Items.Add("Jade")
        Me.ColorComboBox.Items.Add("Jungle Green")
        Me.ColorComboBox.Items.Add("Lavender")
        Me.ColorComboBox.Items.Add("Lemon")
        Me.ColorComboBox.Items.Add("Lilac")
        Me.ColorComboBox.Items.Add("Lime")
        Me.ColorComboBox.Items.Add("Magenta")
        Me.ColorComboBox.Items.Add("Magenta Rose")
        Me.ColorComboBox.Items.Add("Maroon")
        Me.ColorComboBox.Items.Add("Mauve")
        Me.ColorComboBox.Items.Add("Navy Blue")
        Me.ColorComboBox.Items.Add("Ochre")
        Me.ColorComboBox.Items.Add("Olive")
        Me.ColorComboBox.Items.Add("Orange")
        Me.ColorComboBox.Items.Add("Orange Red")
        Me.ColorComboBox.Items.Add("Orchid")
        Me.ColorComboBox.Items.Add("Peach")
        Me.ColorComboBox.Items.Add("Pear")
        Me.ColorComboBox.Items.Add("Periwinkle")
        Me.ColorComboBox.Items.Add("Persian Blue")
        Me.ColorComboBox.Items.Add("Pink")
        Me.ColorComboBox.Items.Add("Plum")
        Me.ColorComboBox.Items.Add("Prussian Blue")
        Me.ColorComboBox.Items.Add("Puce")
        Me.ColorComboBox.Items.Add("Purple")
        Me.ColorComboBox.Items.Add("Raspberry")
        Me.ColorComboBox.Items.Add("Red")
        Me.ColorComboBox.Items.Add("Red Violet")
        Me.ColorComboBox.Items.Add("Rose")
        Me.ColorComboBox.Items.Add("Ruby")
        Me.ColorComboBox.Items.Add("Salmon")
        Me.ColorComboBox.Items.Add("Sangria")
        Me.ColorComboBox.Items.Add("Sapphire")
        Me.ColorComboBox.Items.Add("Scarlet")
        Me.ColorComboBox.Items.Add("Silver")
        Me.ColorComboBox.Items.Add("Slate Gray")
        Me.ColorComboBox.Items.Add("Spring Bud")
        Me.ColorComboBox.Items.Add("Spring Green")
        Me.ColorComboBox.Items.Add("Tan")
        Me.ColorComboBox.Items.Add("Taupe")
        Me.ColorComboBox.Items.Add("Teal")
        Me.ColorComboBox.Items.Add("Turquoise")
        Me.ColorComboBox.Items.Add("Ultramarine")
        Me.ColorComboBox.Items.Add("Violet")
        Me.ColorComboBox.Items.Add("Viridian")
        Me.ColorComboBox.Items.Add("White")
        Me.ColorComboBox.Items.Add("Yellow")
    End Sub

    ''' <summary>
    ''' Index 2 gets footwear sizes. Index 1 and every other index, including 0 as set on load and
    ''' reset, get garment sizes.
    ''' </summary>
    Private Sub ProductTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProductTypeComboBox.SelectedIndexChanged
        Select Case Me.ProductTypeComboBox.SelectedIndex

            Case 1
                Call Item_Color_Standard()

                Call Item_Size_Standard_Garments_Sizing()

            Case 2
                Call Item_Color_Standard()

                Call Item_Size_Standard_Footwear_Sizing()
            Case Else
                Call Item_Color_Standard()

                Call Item_Size_Standard_Garments_Sizing()
        End Select
    End Sub


    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and one decimal point. Unlike the price
    ''' boxes, there is no limit on decimal places.
    ''' </summary>
    Private Sub GstRateTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GstRateTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.GstRateTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Whole numbers only: any key that is neither a digit nor a control key is swallowed, so a
    ''' decimal point cannot be typed.
    ''' </summary>
    Private Sub ReorderLimitTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ReorderLimitTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then e.Handled = True
    End Sub


    ''' <summary>
    ''' Key filter shared by the price boxes: digits, control keys and one decimal point, with at
    ''' most two decimal places.
    ''' </summary>
    Private Sub MinSalePriceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.MinSalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Two decimals are already present when the text length minus the dot's position is 3. For
        ' "12.50", 5 - 2 = 3, so a further digit is refused; "12.5" gives 2, so one more is
        ' allowed. The count uses the whole text, not the caret position.
        If Me.MinSalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.MinSalePriceTextBox.Text.Length - Me.MinSalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as MinSalePriceTextBox_KeyPress: one decimal point and at most two decimal places.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.SalePriceTextBox.Text.Length - Me.SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the other price boxes: one decimal point and at most two decimal places.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.MrpTextBox.Text.Length - Me.MrpTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Quantities allow up to three decimal places instead of two.
    ''' </summary>
    Private Sub OpeningQtyTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles OpeningQtyTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.OpeningQtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Three decimals exist when the length minus the dot's position is 4. "5.125" gives 5 - 1
        ' = 4, so a fourth decimal digit is refused.
        If Me.OpeningQtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.OpeningQtyTextBox.Text.Length - Me.OpeningQtyTextBox.Text.IndexOf(".") = 4 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Discount follows the price rule: one decimal point and at most two decimal places.
    ''' </summary>
    Private Sub DiscountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If Me.DiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.DiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.DiscountTextBox.Text.Length - Me.DiscountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Trims and title-cases the base name when focus leaves, so every variant name built from it
    ''' in AddButton_Click starts with the same casing.
    ''' </summary>
    Private Sub ItemNameTextBox_Leave(sender As Object, e As EventArgs) Handles ItemNameTextBox.Leave
        Me.ItemNameTextBox.Text = AppUtilities.ToTitleCase(Trim(Me.ItemNameTextBox.Text))
    End Sub

    ''' <summary>
    ''' Title-cases the brand on Leave. BrandComboBox_LostFocus repeats this before checking the
    ''' name against BrandMaster.
    ''' </summary>
    Private Sub BrandComboBox_Leave(sender As Object, e As EventArgs) Handles BrandComboBox.Leave
        Me.BrandComboBox.Text = AppUtilities.ToTitleCase(Trim(Me.BrandComboBox.Text))
    End Sub

    ''' <summary>
    ''' Validates the entry fields and appends one variant row to _variantTable; nothing is written
    ''' to the database here. Checks run in this order: user right, composed name length, required
    ''' fields, existing product, brand, group, duplicate in the pending table. The first failure
    ''' shows a message and stops.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        If UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Base name. Design, color and size are appended to it below to form the ProductName that
        ' is finally saved.
        Dim itemName As String = Trim(Me.ItemNameTextBox.Text)
        Dim purchasePrice As String = Trim(Me.PurchasePriceTextBox.Text)
        ' Every variant takes the unit set on the dashboard; the form has no unit field.
        Dim uom As String = My.Forms.DashboardForm.DefaultUnit
        Dim salePrice As String = Trim(Me.SalePriceTextBox.Text)
        Dim mrp As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim reorderLimit As String = String.Empty
        Dim openingQty As String = String.Empty
        Dim discount As String = String.Empty

        ' Optional numeric fields pass through Val, which yields a Double, then back to a string:
        ' "12.50" becomes "12.5". Left blank, they stay "" and ProcessButton_Click writes DBNull
        ' for them.
        If Trim(Me.MrpTextBox.Text) <> "" Then
            mrp = Val(Trim(Me.MrpTextBox.Text))
        End If

        If Trim(Me.MinSalePriceTextBox.Text) <> "" Then
            minSalePrice = Val(Trim(Me.MinSalePriceTextBox.Text))
        End If

        If Trim(Me.ReorderLimitTextBox.Text) <> "" Then
            reorderLimit = Val(Trim(Me.ReorderLimitTextBox.Text))
        End If

        If Trim(Me.OpeningQtyTextBox.Text) <> "" Then
            openingQty = Val(Trim(Me.OpeningQtyTextBox.Text))
        End If

        If Trim(Me.DiscountTextBox.Text) <> "" Then
            discount = Val(Trim(Me.DiscountTextBox.Text))
        End If

        ' Each non-blank part is added after a single space. Base "Nova Shirt" with design "D12",
        ' color "Red" and size "M" gives "Nova Shirt D12 Red M".
        If Trim(Me.DesignTextBox.Text) <> "" Then
            itemName = itemName & " " & Trim(Me.DesignTextBox.Text)
        End If

        If Trim(Me.ColorComboBox.Text) <> "" Then
            itemName = itemName & " " & Trim(Me.ColorComboBox.Text)
        End If

        If Trim(Me.SizeComboBox.Text) <> "" Then
            itemName = itemName & " " & Trim(Me.SizeComboBox.Text)
        End If

        ' The 50-character limit applies to the full composed name, so a long base name leaves
        ' less room for design, color and size.
        If itemName.Length > 50 Then
            MessageBox.Show("Oops!! It seems that you had exceeded item length limit of 50 characters!! Please reduce item length and try again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Required fields are sale price, purchase price, base name, brand and group. Each error
        ' icon is switched on or off to match its own field before the message, and all are
        ' cleared once every field is filled.
        If salePrice = "" OrElse purchasePrice = "" OrElse Trim(Me.ItemNameTextBox.Text) = "" OrElse Trim(Me.BrandComboBox.Text) = "" OrElse Trim(Me.GroupComboBox.Text) = "" Then
            If salePrice = "" Then
                Me.SalePriceErrorIcon.Visible = True
            Else
                Me.SalePriceErrorIcon.Visible = False
            End If

            If purchasePrice = "" Then
                Me.PurchaseErrorIcon.Visible = True
            Else
                Me.PurchaseErrorIcon.Visible = False
            End If

            If Trim(Me.ItemNameTextBox.Text) = "" Then
                Me.ProductErrorIcon.Visible = True
            Else
                Me.ProductErrorIcon.Visible = False
            End If

            If Trim(Me.BrandComboBox.Text) = "" Then
                Me.BrandErrorIcon.Visible = True
            Else
                Me.BrandErrorIcon.Visible = False
            End If

            If Trim(Me.GroupComboBox.Text) = "" Then
                Me.GroupErrorIcon.Visible = True
            Else
                Me.GroupErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Me.GroupErrorIcon.Visible = False
            Me.BrandErrorIcon.Visible = False
            Me.ProductErrorIcon.Visible = False
            Me.SalePriceErrorIcon.Visible = False
            Me.PurchaseErrorIcon.Visible = False
        End If

        ' Looks up the composed name among ProductMaster rows not marked Deleted. Focus moves to
        ' the design box, the first variant-specific field.
        If Me.ProductExists(itemName) Then
            MessageBox.Show("Item Name '" & itemName & "' Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DesignTextBox.Focus()
            Exit Sub
        End If

        ' Brand and group are checked in the database because the box text, not a list selection,
        ' is what gets used.
        If Not Me.BrandExists(Trim(Me.BrandComboBox.Text)) Then
            MessageBox.Show("Invalid Brand Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.BrandErrorIcon.Visible = True
            Me.BrandComboBox.Focus()
            Exit Sub
        Else
            Me.BrandErrorIcon.Visible = False
        End If

        If Not Me.GroupExists(Trim(Me.GroupComboBox.Text)) Then
            MessageBox.Show("Invalid Group Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.GroupErrorIcon.Visible = True
            Me.GroupComboBox.Focus()
            Exit Sub
        Else
            Me.GroupErrorIcon.Visible = False
        End If

        ' Catches a variant already pending in the grid. Single quotes are doubled for the
        ' DataTable filter syntax, so "Kid's Tee" is matched as 'Kid''s Tee'.
        If Me._variantTable.Select("ItemName='" & itemName.Replace("'", "''") & "'", "").Length > 0 Then
            MessageBox.Show("Item Name '" & itemName & "' Already Added Below!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DesignTextBox.Focus()
            Exit Sub
        End If

        ' Serial number is one more than the current row count: an empty table gives 1, and three
        ' rows give 4.
        Dim serialNo As Integer

        If Me._variantTable.Rows.Count <= 0 Then
            serialNo = 1
        Else
            serialNo = Me._variantTable.Rows.Count + 1
        End If

        ' Argument order must match the column order in CreateVariantTable.
        Me._variantTable.Rows.Add(serialNo, itemName, Trim(Me.DesignTextBox.Text), Trim(Me.ColorComboBox.Text), Trim(Me.SizeComboBox.Text), uom, purchasePrice, salePrice, mrp, minSalePrice, reorderLimit, openingQty, discount)

        Me.VariantsGrid.DataSource = Me._variantTable

        Me.VariantsGrid.ClearSelection()
        Me.VariantsGrid.PerformLayout()
        ' Scrolls so the newly added last row is visible.
        Me.VariantsGrid.FirstDisplayedScrollingRowIndex = Me.VariantsGrid.RowCount - 1

        Call Me.ClearVariantInputs()
        ' The base name is locked after the first variant so every pending row shares it.
        ' ResetForm unlocks it.
        Me.ItemNameTextBox.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears only the per-variant fields; group, brand, base name, HSN, GST and product type stay
    ''' for the next variant. Focus returns to the design box.
    ''' </summary>
    Private Sub ClearVariantInputs()
        Me.DesignTextBox.Text = ""
        Me.ColorComboBox.Text = ""
        Me.SizeComboBox.Text = ""
        Me.MinSalePriceTextBox.Text = ""
        Me.PurchasePriceTextBox.Text = ""
        Me.SalePriceTextBox.Text = ""
        Me.DiscountTextBox.Text = ""
        Me.ReorderLimitTextBox.Text = ""
        Me.OpeningQtyTextBox.Text = ""
        Me.MrpTextBox.Text = ""
        Me.DesignTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when any ProductMaster row with this name has Deleted = 0. Opens and closes the
    ''' shared _connection on both result paths.
    ''' </summary>
    Public Function ProductExists(productName As String) As Boolean
        _connection.Open()
        Dim query As String = "Select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("ProductName", productName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            reader.Close()
            _connection.Close()
            Return True
        Else
            reader.Close()
            _connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when GroupMaster has a row with this name. Uses the same connection handling as
    ''' ProductExists.
    ''' </summary>
    Public Function GroupExists(groupName As String) As Boolean
        _connection.Open()
        Dim query As String = "Select GroupName from GroupMaster where GroupName = @GroupName"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("GroupName", groupName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            reader.Close()
            _connection.Close()
            Return True
        Else
            reader.Close()
            _connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when BrandMaster has a row with this name. Uses the same connection handling as
    ''' ProductExists.
    ''' </summary>
    Public Function BrandExists(brandName As String) As Boolean
        _connection.Open()
        Dim query As String = "Select BrandName from BrandMaster where BrandName = @BrandName"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("BrandName", brandName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            reader.Close()
            _connection.Close()
            Return True
        Else
            reader.Close()
            _connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Saves every pending variant inside one transaction on _connection, so a failure on any
    ''' variant also undoes the variants already inserted in this run. On failure the pending table
    ''' is left in place for another attempt.
    ''' </summary>
    Private Sub ProcessButton_Click(sender As Object, e As EventArgs) Handles ProcessButton.Click

        ' In admin mode the form is closed and a notice is shown; nothing is saved.
        If AccessControl.IsAdminMode Then

            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The GST rate is required here as well. Prices are not checked again because each pending
        ' row already passed AddButton_Click.
        If Trim(Me.ItemNameTextBox.Text) = "" OrElse Trim(Me.BrandComboBox.Text) = "" OrElse Trim(Me.GroupComboBox.Text) = "" OrElse Trim(Me.GstRateTextBox.Text) = "" Then

            If Trim(Me.ItemNameTextBox.Text) = "" Then
                Me.ProductErrorIcon.Visible = True
            Else
                Me.ProductErrorIcon.Visible = False
            End If

            If Trim(Me.BrandComboBox.Text) = "" Then
                Me.BrandErrorIcon.Visible = True
            Else
                Me.BrandErrorIcon.Visible = False
            End If

            If Trim(Me.GroupComboBox.Text) = "" Then
                Me.GroupErrorIcon.Visible = True
            Else
                Me.GroupErrorIcon.Visible = False
            End If

            If Trim(Me.GstRateTextBox.Text) = "" Then
                Me.GstErrorIcon.Visible = True
            Else
                Me.GstErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Me.GstErrorIcon.Visible = False
            Me.GroupErrorIcon.Visible = False
            Me.BrandErrorIcon.Visible = False
            Me.ProductErrorIcon.Visible = False
        End If

        If Not Me.BrandExists(Trim(Me.BrandComboBox.Text)) Then
            MessageBox.Show("Invalid Brand Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.BrandErrorIcon.Visible = True
            Me.BrandComboBox.Focus()
            Exit Sub
        Else
            Me.BrandErrorIcon.Visible = False
        End If

        If Not Me.GroupExists(Trim(Me.GroupComboBox.Text)) Then
            MessageBox.Show("Invalid Group Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.GroupErrorIcon.Visible = True
            Me.GroupComboBox.Focus()
            Exit Sub
        Else
            Me.GroupErrorIcon.Visible = False
        End If

        ' With zero pending rows, the loop below does nothing, an empty transaction is committed
        ' and the success message reports 0 variants.
        Dim variantCount As Integer = Me._variantTable.Rows.Count

        If MessageBox.Show(String.Format("Are you sure to add '{0}' variants of '{1}'?", variantCount, Trim(Me.ItemNameTextBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            Exit Sub
        End If

        ' Group and brand are stored by the id returned from BillingData, although the columns are
        ' named GroupName and Brand.
        Dim groupId As String = BillingData.GetGroupIdByName(Trim(Me.GroupComboBox.Text))
        Dim brandId As String = BillingData.GetBrandIdByName(Trim(Me.BrandComboBox.Text))

        Dim hsnCode As String = Trim(Me.HsnTextBox.Text)
        Dim productType As String = ProductTypeComboBox.SelectedItem
        ' The entered rate is treated as the full IGST rate and halved for each of CGST and SGST:
        ' "18" gives IGST 18, CGST 9 and SGST 9, while "5" gives 2.5 each. Cess and description
        ' are empty for every variant.
        Dim igstRate As String = Val(Trim(Me.GstRateTextBox.Text))
        Dim cgstRate As String = Val(Trim(Me.GstRateTextBox.Text)) / 2
        Dim sgstRate As String = Val(Trim(Me.GstRateTextBox.Text)) / 2
        Dim cessRate As String = String.Empty
        Dim description As String = String.Empty

        ' Every variant product is saved with these flags off.
        Dim internalProduct As Boolean = False
        Dim printDesc As Boolean = False
        Dim printSerial As Boolean = False
        Dim quickSale As Boolean = False
        Dim serialTracking As Boolean = False
        Dim printExpiry As Boolean = False

        ' The connection stays open for the whole loop. No other method that opens _connection may
        ' run until it is closed after the commit or in an error path.
        _connection.Open()

        Dim transaction As SqlCeTransaction = _connection.BeginTransaction

        Dim newItemId As Integer
        Dim sql As String = String.Empty

        ' A newly added row that was deleted through the grid menu is already gone from Rows, so
        ' only current rows are saved.
        For Each variantRow As DataRow In Me._variantTable.Rows

            Dim itemId As String = String.Empty
            Dim productName As String = variantRow("ItemName").ToString
            Dim printName As String = variantRow("ItemName").ToString

            Dim uom As String = variantRow("UoM").ToString
            Dim purchasePrice As String = variantRow("PurchasePrice").ToString
            Dim salePrice As String = variantRow("SalePrice").ToString
            Dim discount As String = variantRow("Discount").ToString
            ' DataColumnCollection name lookups fall back to a case-insensitive match, so
            ' "MinSalePrice" finds the "MinSaleprice" column.
            Dim minSalePrice As String = variantRow("MinSalePrice").ToString
            Dim mrp As String = variantRow("MRP").ToString
            Dim reorderLimit As String = variantRow("ReorderLimit").ToString
            Dim openingQty As String = variantRow("OpeningQty").ToString
            Dim opStockValue As String = String.Empty
            ' Opening stock value is purchase price times quantity, rounded to 2 places: 120.5 × 3
            ' gives 361.5. A blank or zero quantity leaves it "", and it is saved as DBNull.
            If Val(openingQty) > 0 Then
                opStockValue = Math.Round(Val(purchasePrice) * Val(openingQty), 2)
            End If

            sql = String.Empty
            sql += "INSERT INTO ProductMaster (GroupName, Brand, Type, ProductCode, ProductName, PrintName, UoM, OpeningStock, OpStockValue, PurchasePrice, SalePrice, MinSalePrice, MRP, HSN, CGSTRate, SGSTRate, IGSTRate, CessRate, SaleDiscount, ReorderingLevel, Description, PrintDesc, PrintSerial, InternalProduct, SerialTracking, PrintExpiry, QuickSale, ProductType, LocationRack, Warranty, WarrantyType, CreatedBy, CreatedOn) "
            sql += "VALUES (@Group, @Brand, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @OpeningStock, @OpStockValue, @PurchasePrice, @SalePrice, @MinSalePrice, @MRP, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @SaleDiscount, @ReorderingLevel, @Description, @PrintDesc, @PrintSerial, @InternalProduct, @SerialTracking, @PrintExpiry, @QuickSale, @ProductType, @LocationRack, @Warranty, @WarrantyType, @CreatedBy, @CreatedOn)"
            Using productCommand As SqlCeCommand = New SqlCeCommand
                With productCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql

                    .Parameters.AddWithValue("@Group", groupId)
                    .Parameters.AddWithValue("@Brand", brandId)
                    .Parameters.AddWithValue("@Type", "Product")
                    .Parameters.AddWithValue("@ProductName", productName)
                    .Parameters.AddWithValue("@ProductCode", String.Empty)
                    .Parameters.AddWithValue("@PrintName", printName)

                    .Parameters.AddWithValue("@UoM", uom)

                    ' Blank optional values become DBNull, so those columns stay empty rather than
                    ' holding an empty string.
                    If openingQty = "" Then
                        .Parameters.AddWithValue("@OpeningStock", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@OpeningStock", openingQty)
                    End If

                    If opStockValue = "" Then
                        .Parameters.AddWithValue("@OpStockValue", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@OpStockValue", opStockValue)
                    End If

                    If purchasePrice = "" Then
                        .Parameters.AddWithValue("@PurchasePrice", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@PurchasePrice", purchasePrice)
                    End If

                    If salePrice = "" Then
                        .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice", salePrice)
                    End If

                    If minSalePrice = "" Then
                        .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MinSalePrice", minSalePrice)
                    End If

                    If mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If

                    .Parameters.AddWithValue("@Warranty", DBNull.Value)
                    .Parameters.AddWithValue("@WarrantyType", DBNull.Value)

                    .Parameters.AddWithValue("@HSN", hsnCode)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@CessRate", cessRate)


                    If discount = "" Then
                        .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SaleDiscount", discount)
                    End If

                    If reorderLimit = "" Then
                        .Parameters.AddWithValue("@ReorderingLevel", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ReorderingLevel", reorderLimit)
                    End If

                    If description = "" Then
                        .Parameters.AddWithValue("@Description", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Description", description)
                    End If

                    .Parameters.AddWithValue("@LocationRack", DBNull.Value)

                    .Parameters.AddWithValue("@PrintDesc", printDesc)
                    .Parameters.AddWithValue("@PrintSerial", printSerial)
                    .Parameters.AddWithValue("@InternalProduct", internalProduct)
                    .Parameters.AddWithValue("@SerialTracking", serialTracking)
                    .Parameters.AddWithValue("@QuickSale", quickSale)
                    .Parameters.AddWithValue("@PrintExpiry", printExpiry)
                    .Parameters.AddWithValue("@ProductType", productType)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' CreatedOn carries the full date and time; ItemRegister's TranDate below
                    ' keeps only the date.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    productCommand.ExecuteNonQuery()

                    ' The same command runs this on the same connection and transaction, so it
                    ' returns the identity of the product just inserted. It must run before the
                    ' next insert, which would replace that value.
                    productCommand.CommandText = "Select @@IDENTITY"
                    newItemId = Convert.ToInt32(productCommand.ExecuteScalar)
                    itemId = newItemId.ToString

                Catch saveError As Exception
                    ' A rollback undoes every product and register row inserted earlier in this
                    ' run.
                    Try
                        transaction.Rollback()
                    Catch rollbackError As Exception
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(rollbackError.ToString.Substring(0, 250), "Error", "Product Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(saveError.ToString.Substring(0, 250), "Error", "Product Save")
                    Exit Sub
                End Try

            End Using

            sql = String.Empty
            ' Each variant gets an opening-stock entry linked by its new product id and credited
            ' with its opening quantity, or "0" when none was entered.
            sql += "INSERT INTO ItemRegister (Type, TranDate, ItemId, Description, CrQty, CreatedBy, CreatedOn) "
            sql += "VALUES (@Type, @TranDate, @ItemId, @Description, @CrQty, @CreatedBy, @CreatedOn)"
            Using registerCommand As SqlCeCommand = New SqlCeCommand
                With registerCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql

                    .Parameters.AddWithValue("@Type", "OPENING STOCK")
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@Description", "Opening Stock")
                    If openingQty = "" Then
                        .Parameters.AddWithValue("@CrQty", "0")
                    Else
                        .Parameters.AddWithValue("@CrQty", openingQty)
                    End If
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    registerCommand.ExecuteNonQuery()

                Catch saveError As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackError As Exception
                        DatabaseLogging.LogEvent(rollbackError.ToString.Substring(0, 250), "Error", "Product Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(saveError.ToString.Substring(0, 250), "Error", "Product Save 2")
                    Exit Sub
                End Try
            End Using
        Next

        ' Commits only after both inserts succeeded for every variant. CommitMode.Immediate has
        ' SQL Server Compact write the changes to the database file before returning.
        transaction.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        MessageBox.Show(String.Format("'{0}' variants of '{1}' added successfully!!", variantCount, Trim(Me.ItemNameTextBox.Text)), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Pending rows and header fields are cleared only after a successful save.
        Call ResetForm()
    End Sub

    ''' <summary>
    ''' Returns the form to its start state for a new item. It empties the pending table, clears
    ''' group, brand, base name, HSN and GST, and re-enables the base name. Setting product type
    ''' back to the first entry reloads the color and size lists when the index changes.
    ''' </summary>
    Private Sub ResetForm()
        Me._variantTable.Rows.Clear()
        Me.VariantsGrid.DataSource = Me._variantTable
        Me.VariantsGrid.ClearSelection()
        Me.VariantsGrid.PerformLayout()

        Me.GroupComboBox.Text = ""
        Me.BrandComboBox.Text = ""
        Me.ItemNameTextBox.Text = ""
        Me.ItemNameTextBox.Enabled = True
        Me.HsnTextBox.Text = ""
        Me.ProductTypeComboBox.SelectedIndex = 0
        Me.GstRateTextBox.Text = ""

        Me.GroupComboBox.Focus()
    End Sub

    ''' <summary>
    ''' On entering an empty base-name box with a brand chosen, prefills the brand and a space and
    ''' moves the caret to the end. Brand "Nova" gives "Nova ", ready for the rest of the name.
    ''' </summary>
    Private Sub ItemNameTextBox_Enter(sender As Object, e As EventArgs) Handles ItemNameTextBox.Enter
        If Trim(Me.ItemNameTextBox.Text) = "" And Me.BrandComboBox.Text <> "" Then
            Me.ItemNameTextBox.Text = Me.BrandComboBox.Text & " "
            Me.ItemNameTextBox.SelectionStart = Len(Me.ItemNameTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Escape closes, Ctrl+A adds a variant and Ctrl+S saves all. Modifiers
    ''' must equal Control exactly, so Ctrl+Shift+A does nothing here.
    ''' </summary>
    Private Sub ItemVariantForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            Me.AddButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Me.ProcessButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Title-cases the brand and, if no BrandMaster row has that name, offers to add it. Saving
    ''' uses its own connection and transaction, independent of _connection, and the Using blocks
    ''' dispose both on every exit path.
    ''' </summary>
    Private Sub BrandComboBox_LostFocus(sender As Object, e As EventArgs) Handles BrandComboBox.LostFocus
        Me.BrandComboBox.Text = AppUtilities.ToTitleCase(Trim(Me.BrandComboBox.Text))

        Dim brandName As String = Trim(Me.BrandComboBox.Text)

        If brandName <> "" Then
            _connection.Open()
            Dim query As String = "Select BrandName from BrandMaster where BrandName = @BrandName"
            Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
            command.Parameters.AddWithValue("BrandName", brandName)
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If reader.Read Then
                reader.Close()
                _connection.Close()
            Else
                reader.Close()
                _connection.Close()

                ' Answering No clears the brand, so the unknown name does not reach
                ' AddButton_Click.
                If MessageBox.Show(String.Format("You entered a new brand name '{0}' which does not exist in database. Do you like to save this Brand Name?", brandName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                    Me.BrandComboBox.Text = ""
                    Exit Sub
                End If

                If UserRights.IsAllowed("item_master", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If

                Dim insertSql As String = String.Empty
                insertSql += "INSERT INTO BrandMaster (BrandName, CreatedBy, CreatedOn) "
                insertSql += "VALUES (@BrandName, @CreatedBy, @CreatedOn)"
                Using brandConnection As SqlCeConnection = New SqlCeConnection(_connectionString)
                    brandConnection.Open()
                    Dim brandTransaction As SqlCeTransaction = brandConnection.BeginTransaction
                    Using insertCommand As SqlCeCommand = New SqlCeCommand
                        With insertCommand
                            .Transaction = brandTransaction
                            .Connection = brandConnection
                            .CommandType = CommandType.Text
                            .CommandText = insertSql
                            .Parameters.AddWithValue("@BrandName", brandName)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            insertCommand.ExecuteNonQuery()
                            brandTransaction.Commit(CommitMode.Immediate)
                            brandConnection.Close()

                            MessageBox.Show(String.Format("Brand '{0}' Added Successfully!!", brandName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Brand '{0}' added successfully", brandName), "User", "Product Save Brand")
                            ' LoadBrands rebinds the list with the new brand and clears Text, so
                            ' the name is set back afterwards.
                            Call LoadBrands()
                            Me.BrandComboBox.Text = brandName
                        Catch saveError As Exception
                            Try
                                brandTransaction.Rollback()
                            Catch rollbackError As Exception
                                DatabaseLogging.LogEvent(rollbackError.ToString.Substring(0, 250), "Error", "Product Save Brand RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(saveError.ToString.Substring(0, 250), "Error", "Product Save Brand")
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        End If


    End Sub

    ''' <summary>
    ''' Title-cases the group and checks it against the database. For a known group, tax details are
    ''' loaded only when the GST box is empty, so a rate already entered is kept. For an unknown
    ''' group the user may create it in GroupMasterForm; afterwards the name is either kept with its
    ''' tax details loaded or cleared.
    ''' </summary>
    Private Sub GroupComboBox_Leave(sender As Object, e As EventArgs) Handles GroupComboBox.Leave
        If Trim(Me.GroupComboBox.Text) <> "" Then
            Me.GroupComboBox.Text = AppUtilities.ToTitleCase(Trim(Me.GroupComboBox.Text))
            If DatabaseChecks.GroupNameExists(Trim(Me.GroupComboBox.Text)) Then
                If Me.GstRateTextBox.Text = "" Then
                    LoadGroupTaxDetails(Trim(Me.GroupComboBox.Text))
                End If
            Else
                If MessageBox.Show(String.Format("You entered a new group name '{0}' which does not exist in database. Do you like to add new group?", Trim(Me.GroupComboBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                    Me.GroupComboBox.Text = ""
                    Me.GroupComboBox.Focus()
                    Exit Sub
                End If

                If UserRights.IsAllowed("item_master", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.GroupComboBox.Text = ""
                    Me.GroupComboBox.Focus()
                    Exit Sub
                End If

                ' The new name is handed to GroupMasterForm through DashboardForm. That form
                ' reports success by setting DocumentType to "Group Added", and it may change the
                ' name in DocumentNumber.
                My.Forms.DashboardForm.DocumentType = "Group"
                My.Forms.DashboardForm.DocumentNumber = Trim(Me.GroupComboBox.Text)

                Dim groupForm As GroupMasterForm = New GroupMasterForm
                groupForm.ShowDialog()

                If My.Forms.DashboardForm.DocumentType = "Group Added" Then
                    Me.GroupComboBox.Text = My.Forms.DashboardForm.DocumentNumber
                    My.Forms.DashboardForm.DocumentNumber = String.Empty
                    My.Forms.DashboardForm.DocumentType = String.Empty
                End If

                ' Checking the database again covers both a cancelled dialog and a name changed in
                ' it. LoadGroups clears Text, so the name is saved and restored around it. Here
                ' tax details are loaded even if a GST rate was already typed.
                If DatabaseChecks.GroupNameExists(Trim(Me.GroupComboBox.Text)) Then
                    Dim groupName As String = Trim(Me.GroupComboBox.Text)
                    Call LoadGroups()
                    Me.GroupComboBox.Text = groupName
                    LoadGroupTaxDetails(Trim(Me.GroupComboBox.Text))
                Else
                    Me.GroupComboBox.Text = ""
                    Me.GroupComboBox.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click on any data cell opens the row menu near the mouse; header clicks have RowIndex -1
    ''' and are ignored. The mouse position is made relative to the form by subtracting the form's
    ''' location and fixed offsets of 5 and 23 pixels.
    ''' </summary>
    Private Sub VariantsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles VariantsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuLocation As Point = New Point(menuX, menuY)
            Me.GridContextMenu.Show(Me, menuLocation)
            Me._selectedRowIndex = Me.VariantsGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when DashboardForm.ConfirmActions is set, with No as the default
    ''' button. Deleting a row that was added and never accepted removes it from the table at once.
    ''' Later rows move up one position, and the grid follows through its binding.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        If My.Forms.DashboardForm.ConfirmActions = True AndAlso MessageBox.Show("Are you sure to remove selected variant?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Me._variantTable.Rows(Me._selectedRowIndex).Delete()
    End Sub

End Class
