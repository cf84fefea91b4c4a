' Builds and edits one bill of material: a finished item plus a list of component rows, each with
' unit, quantity, unit cost and line total. The rows live only in the in-memory _componentTable
' bound to ComponentsGrid until saved. Every add, remove or reload re-sums TotalPrice into
' dcostperq and the balance label. Two pop-up lists let the user pick raw and finished item names,
' filtered from mydict as they type. Load either starts a blank record or, through
' populatestockbalance, fills the form from the stored header and particulars. fsubmit_click
' writes the header and all rows in one SqlCe transaction, and sbomid decides throughout whether
' that is an insert or an update.
Imports System.Data.SqlServerCe

Public Class BillOfMaterialForm

    ''' <summary>
    ''' Shared by cn and by the separate connection that populatestockbalance opens to fill the
    ''' particulars table.
    ''' </summary>
    Dim con As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection reused by populate_itemdetails2, fsubmit_click and populatestockbalance. Each
    ''' opens it and must close it before another of them runs, because SqlCeConnection.Open throws
    ''' InvalidOperationException on a connection that is already open.
    ''' </summary>
    Dim cn As SqlCeConnection = New SqlCeConnection(con)

    Dim rupeesymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Empty while the form holds a new record; otherwise the BoMRegister Id being edited.
    ''' fsubmit_click branches on this value to choose INSERT or UPDATE and whether to generate a
    ''' new number.
    ''' </summary>
    Private sbomid As String = String.Empty
    ''' <summary>
    ''' BoMNo read from the loaded record; on update it is written back unchanged, so an existing
    ''' record keeps its number.
    ''' </summary>
    Private sbomno As String = String.Empty
    ''' <summary>
    ''' ItemId read from the loaded record. On update this Id is saved as ItemId, while ItemName is
    ''' taken from FinishedItemTextBox.
    ''' </summary>
    Private sfinishitemno As String = String.Empty
    ''' <summary>
    ''' Sum of TotalPrice over all component rows, recomputed after every change to _componentTable
    ''' and saved as the header Amount.
    ''' </summary>
    Private dcostperq As Decimal = New Decimal
    ''' <summary>
    ''' ssavedbomno and the two flags below are set only after a successful commit, and the Closing
    ''' handler reads them to report to the search form.
    ''' </summary>
    Private ssavedbomno As String = String.Empty
    Private boolnewsave As Boolean = False
    Private boolupdate As Boolean = False
    Private bformclosing As Boolean = False
    ''' <summary>
    ''' While True, txtrawitem_TextChanged does nothing; Load sets it before populatestockbalance,
    ''' and that method clears it at its end.
    ''' </summary>
    Private bprint As Boolean = False
    Private sdtbl As New DataTable
    ''' <summary>
    ''' Key is the product name as displayed; value is the same name in lower case, so the filters
    ''' can match without regard to case by comparing against a lower-cased search key.
    ''' </summary>
    Dim mydict As New Dictionary(Of String, String)
    ''' <summary>
    ''' bListBoxHasFocus2 serves the finished-item list and bListBoxHasFocus the raw-item list. Each
    ''' is set just before focus moves into its list, so that the matching text box's Leave handler
    ''' keeps the list open once instead of hiding it.
    ''' </summary>
    Dim bListBoxHasFocus2 As Boolean = False
    Dim bListBoxHasFocus As Boolean = False
    ''' <summary>
    ''' True only when the item lookup returned rows. The icon and TextChanged handlers fill the
    ''' lists only when it is set; the arrow-key handlers do not check it.
    ''' </summary>
    Dim bResources As Boolean = False
    ''' <summary>
    ''' Friend, so other forms in the assembly can reach the component rows directly. Id is a
    ''' 1-based serial that DeleteToolStripMenuItem_Click renumbers and that is saved as
    ''' ItemSerialNo.
    ''' </summary>
    Friend _componentTable As New DataTable
    ''' <summary>
    ''' Grid row index of the particular chosen by click or double-click, used by the edit dialog
    ''' and by remove.
    ''' </summary>
    Friend _selectedRowIndex As Integer = New Integer

    Private Sub addbom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The columns must exist before anything adds rows, including populatestockbalance further
        ' down this handler. Calling addcolumns a second time would throw, because a DataTable
        ' rejects duplicate column names.
        addcolumns()
        add_changelabel()
        Dim cActiveGrid = Me.ComponentsGrid
        With cActiveGrid
            ' With auto-generation off, the grid shows only the columns already defined on it and
            ' creates none from _componentTable's columns.
            .AutoGenerateColumns = False
            .RowTemplate.Height = 30
        End With

        ' Must run before any pick list opens, since every list is filled from mydict.
        populate_itemname()
        populate_uom()
        ' When Defaults.ShowLogo is True, the unit cannot be typed or chosen, so it comes only
        ' from the UoM that populate_itemdetails2 loads.
        If Defaults.ShowLogo = True Then
            UnitComboBox.Enabled = False
            UnitComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        BalanceLabel.Text = "Price Per Unit : " & Defaults.CurrencySymbol & " 0.00"

        ' A non-empty DashboardForm.DocumentNumber means this form opens an existing record with
        ' that Id. The value is taken and cleared at once, so the next time this form opens it
        ' starts as a new record. bprint stays True while the record loads and is set back to
        ' False at the end of populatestockbalance.
        If DashboardForm.DocumentNumber <> String.Empty Then
            sbomid = DashboardForm.DocumentNumber
            DashboardForm.DocumentNumber = String.Empty
            bprint = True
            populatestockbalance(sbomid)
        End If
    End Sub

    Private Sub add_changelabel()
        CostSignLabel.Text = Defaults.CurrencySymbol
        AmountSignLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Qty is stored as text so it can hold either an integer or a decimal quantity, depending on
    ''' DashboardForm.DecimalQuantityEnabled. SalePrice and TotalPrice are Decimal, so string values
    ''' passed to Rows.Add for them are converted by the DataTable.
    ''' </summary>
    Private Sub addcolumns()
        _componentTable.Columns.Add("Id", GetType(Integer))
        _componentTable.Columns.Add("ItemId", GetType(Integer))
        _componentTable.Columns.Add("ItemName", GetType(String))
        _componentTable.Columns.Add("UoM", GetType(String))
        _componentTable.Columns.Add("Qty", GetType(String))
        _componentTable.Columns.Add("SalePrice", GetType(Decimal))
        _componentTable.Columns.Add("TotalPrice", GetType(Decimal))
    End Sub

    Private Sub populate_uom()
        ' The lookup table must have a UnitName column, because it serves as both the display text
        ' and the value.
        Me.UnitComboBox.ValueMember = "UnitName"
        Me.UnitComboBox.DisplayMember = "UnitName"
        Me.UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' Cleared after binding so that no unit appears preselected on a new line.
        Me.UnitComboBox.Text = ""
    End Sub
    Private Sub populate_itemname()
        sdtbl = BillingData.LoadLookupTable("allitems")
        If sdtbl.Rows.Count > 0 Then
            bResources = True
        End If

        ' Dictionary.Add throws ArgumentException on a duplicate key, so two products with the
        ' same name would make this loop fail on form load.
        For Each drow As DataRow In sdtbl.Rows
            mydict.Add(drow("ProductName").ToString, drow("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Toggles the full, unfiltered raw-item list. Items are cleared first, so a second click hides
    ''' an emptied list. Below 20 items the height is 15 pixels per item, so 8 items give 120; at 20
    ''' or more it is fixed at 245.
    ''' </summary>
    Private Sub imgShowRawItems_Click(sender As Object, e As EventArgs) Handles ShowRawItemsIcon.Click
        RawItemsList.Items.Clear()
        If RawItemsList.Visible = True Then
            RawItemsList.Visible = False
            Exit Sub
        End If
        Dim kvPair As KeyValuePair(Of String, String)
        If bResources = True Then
            RawItemsList.BeginUpdate()
            For Each kvPair In mydict
                RawItemsList.Items.Add(kvPair.Key)
            Next
            RawItemsList.EndUpdate()
            If RawItemsList.Items.Count > 0 Then
                If RawItemsList.Items.Count < 20 Then
                    RawItemsList.Height = CInt(15 * RawItemsList.Items.Count)
                Else
                    RawItemsList.Height = 245
                End If

                RawItemsList.Visible = True
                ' Set before Focus so that, if moving focus raises RawItemTextBox's Leave, that
                ' handler keeps the list open.
                bListBoxHasFocus = True
                RawItemsList.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters the raw-item list as the user types: a name is kept when its lower-case form
    ''' contains the trimmed, lower-cased text. For example, typing "bolt" keeps "Hex Bolt". Sizing
    ''' here uses 20 pixels per item, so 5 matches give 100. Focus stays in the text box, so typing
    ''' continues.
    ''' </summary>
    Private Sub txtrawitem_TextChanged(sender As Object, e As EventArgs) Handles RawItemTextBox.TextChanged
        If bprint = False Then
            If Trim(RawItemTextBox.Text).Count > 0 Then
                RawItemsList.Items.Clear()
                If bResources = True Then
                    Dim searchKey As String = Trim(RawItemTextBox.Text).ToLower
                    Dim kvPair As KeyValuePair(Of String, String)

                    RawItemsList.BeginUpdate()
                    For Each kvPair In mydict
                        If kvPair.Value.Contains(searchKey) Then
                            RawItemsList.Items.Add(kvPair.Key)
                        End If
                    Next
                    RawItemsList.EndUpdate()
                    If RawItemsList.Items.Count > 0 Then
                        If RawItemsList.Items.Count < 20 Then
                            RawItemsList.Height = CInt(20 * RawItemsList.Items.Count)
                        Else
                            RawItemsList.Height = 245
                        End If
                        RawItemsList.Visible = True
                        bListBoxHasFocus = True

                        Exit Sub
                    End If
                    ' No matches: the list is hidden, and it is already empty.
                    RawItemsList.Visible = False
                End If
            Else
                ' Blank input hides and empties the list.
                finishittodesign()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides and empties the raw-item list. Every path that shows a list first checks that it has
    ''' items, so a visible list is never empty. The arrow-key handlers rely on this when they set
    ''' SelectedIndex on a visible list.
    ''' </summary>
    Private Sub finishittodesign()
        RawItemsList.Visible = False
        RawItemsList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Tab jumps to the unit box and drops the list. Down and PageDown (Keys.Next) enter a visible
    ''' list at its first item. When the list is hidden, they fill it with every name and open it at
    ''' the first item. Up and PageUp below do the same but select the last item.
    ''' </summary>
    Private Sub txtrawitem_KeyDown(sender As Object, e As KeyEventArgs) Handles RawItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UnitComboBox.Focus()
            finishittodesign()
            e.Handled = True
            Exit Sub
        End If

        ' A hidden list has already been emptied by finishittodesign or by a failed filter, so
        ' adding all names here does not duplicate entries.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Then

            If RawItemsList.Visible = True Then
                RawItemsList.SelectedIndex = 0
                bListBoxHasFocus = True
                RawItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            RawItemsList.BeginUpdate()
            Dim kvPair As KeyValuePair(Of String, String)
            For Each kvPair In mydict
                RawItemsList.Items.Add(kvPair.Key)
            Next
            RawItemsList.EndUpdate()
            If RawItemsList.Items.Count > 0 Then
                If RawItemsList.Items.Count < 20 Then
                    RawItemsList.Height = CInt(15 * RawItemsList.Items.Count)
                Else
                    RawItemsList.Height = 245
                End If
                RawItemsList.Visible = True
                RawItemsList.SelectedIndex = 0
                bListBoxHasFocus = True
                RawItemsList.Focus()
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            If RawItemsList.Visible = True Then
                RawItemsList.SelectedIndex = RawItemsList.Items.Count - 1
                bListBoxHasFocus = True
                RawItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            RawItemsList.BeginUpdate()
            Dim kvPair As KeyValuePair(Of String, String)
            For Each kvPair In mydict
                RawItemsList.Items.Add(kvPair.Key)
            Next
            RawItemsList.EndUpdate()
            If RawItemsList.Items.Count > 0 Then
                If RawItemsList.Items.Count < 20 Then
                    RawItemsList.Height = CInt(15 * RawItemsList.Items.Count)
                Else
                    RawItemsList.Height = 245
                End If
                RawItemsList.Visible = True
                RawItemsList.SelectedIndex = RawItemsList.Items.Count - 1
                bListBoxHasFocus = True
                RawItemsList.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter or Escape inside the list. Setting the text raises TextChanged, which refills the list
    ''' from the new text. finishittodesign therefore runs after populate_itemdetails to hide the
    ''' list again, and populate_itemdetails needs the chosen name already in the box.
    ''' </summary>
    Private Sub listrawitems_KeyDown(sender As Object, e As KeyEventArgs) Handles RawItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            RawItemTextBox.Text = CStr(RawItemsList.SelectedItem)
            UnitComboBox.Focus()
            populate_itemdetails()
            finishittodesign()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            finishittodesign()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click only picks an item when the list has items and one is selected; clicks on empty
    ''' space are ignored.
    ''' </summary>
    Private Sub listrawitems_MouseClick(sender As Object, e As MouseEventArgs) Handles RawItemsList.MouseClick
        Dim index = CInt(RawItemsList.Items.Count)
        If index > 0 And RawItemsList.SelectedIndex > -1 Then
            RawItemTextBox.Text = CStr(RawItemsList.SelectedItem)
            UnitComboBox.Focus()
            populate_itemdetails()
            finishittodesign()
        End If
    End Sub

    ''' <summary>
    ''' Hides the list when focus leaves the text box, unless focus is moving into the list. In that
    ''' case the flag is consumed and cleared, so the next Leave hides it.
    ''' </summary>
    Private Sub txtrawitem_Leave(sender As Object, e As EventArgs) Handles RawItemTextBox.Leave
        If bListBoxHasFocus = True Then
            bListBoxHasFocus = False
            Exit Sub
        End If
        finishittodesign()
    End Sub

    ''' <summary>
    ''' Tab in the list picks the selected item, the same as Enter. Setting IsInputKey marks Tab as
    ''' an input key for the list rather than a navigation key.
    ''' </summary>
    Private Sub listrawitems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles RawItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            RawItemTextBox.Text = CStr(RawItemsList.SelectedItem)
            UnitComboBox.Focus()
            populate_itemdetails()
            finishittodesign()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the list when focus goes anywhere except back to its own text box.
    ''' </summary>
    Private Sub listrawitems_LostFocus(sender As Object, e As EventArgs) Handles RawItemsList.LostFocus
        If RawItemTextBox.Focused = False Then
            finishittodesign()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the raw-item icon, for the finished-item list, using its own focus flag.
    ''' </summary>
    Private Sub imgShowFinishItems_Click(sender As Object, e As EventArgs) Handles ShowFinishItemsIcon.Click
        FinishedItemsList.Items.Clear()
        If FinishedItemsList.Visible = True Then
            FinishedItemsList.Visible = False
            Exit Sub
        End If
        Dim kvPair As KeyValuePair(Of String, String)
        If bResources = True Then
            FinishedItemsList.BeginUpdate()
            For Each kvPair In mydict
                FinishedItemsList.Items.Add(kvPair.Key)
            Next
            FinishedItemsList.EndUpdate()
            If FinishedItemsList.Items.Count > 0 Then
                If FinishedItemsList.Items.Count < 20 Then
                    FinishedItemsList.Height = CInt(15 * FinishedItemsList.Items.Count)
                Else
                    FinishedItemsList.Height = 245
                End If

                FinishedItemsList.Visible = True
                bListBoxHasFocus2 = True
                FinishedItemsList.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter as txtrawitem_TextChanged, but with no bprint check. populatestockbalance
    ''' instead detaches this handler while it sets the finished item text.
    ''' </summary>
    Private Sub txtfinishitems_TextChanged(sender As Object, e As EventArgs) Handles FinishedItemTextBox.TextChanged
        If Trim(FinishedItemTextBox.Text).Count > 0 Then
            FinishedItemsList.Items.Clear()
            If bResources = True Then
                Dim searchKey As String = Trim(FinishedItemTextBox.Text).ToLower
                Dim kvPair As KeyValuePair(Of String, String)

                FinishedItemsList.BeginUpdate()
                For Each kvPair In mydict
                    If kvPair.Value.Contains(searchKey) Then
                        FinishedItemsList.Items.Add(kvPair.Key)
                    End If
                Next
                FinishedItemsList.EndUpdate()
                If FinishedItemsList.Items.Count > 0 Then
                    If FinishedItemsList.Items.Count < 20 Then
                        FinishedItemsList.Height = CInt(20 * FinishedItemsList.Items.Count)
                    Else
                        FinishedItemsList.Height = 245
                    End If
                    FinishedItemsList.Visible = True
                    bListBoxHasFocus2 = True
                    Exit Sub
                End If
                FinishedItemsList.Visible = False
            End If
        Else
            finishittodesign2()
        End If
    End Sub

    Private Sub finishittodesign2()
        FinishedItemsList.Visible = False
        FinishedItemsList.Items.Clear()
    End Sub
    ''' <summary>
    ''' Because txtfinishitems_PreviewKeyDown marks Tab as an input key, this handler also receives
    ''' Tab. The arrow-key branches mirror txtrawitem_KeyDown.
    ''' </summary>
    Private Sub txtfinishitems_KeyDown(sender As Object, e As KeyEventArgs) Handles FinishedItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            RemarksTextBox.Focus()
            finishittodesign2()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Then

            If FinishedItemsList.Visible = True Then
                FinishedItemsList.SelectedIndex = 0
                bListBoxHasFocus2 = True
                FinishedItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            FinishedItemsList.BeginUpdate()
            Dim kvPair As KeyValuePair(Of String, String)
            For Each kvPair In mydict
                FinishedItemsList.Items.Add(kvPair.Key)
            Next
            FinishedItemsList.EndUpdate()
            If FinishedItemsList.Items.Count > 0 Then
                If FinishedItemsList.Items.Count < 20 Then
                    FinishedItemsList.Height = CInt(15 * FinishedItemsList.Items.Count)
                Else
                    FinishedItemsList.Height = 245
                End If
                FinishedItemsList.Visible = True
                FinishedItemsList.SelectedIndex = 0
                bListBoxHasFocus2 = True
                FinishedItemsList.Focus()
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then
            If FinishedItemsList.Visible = True Then
                FinishedItemsList.SelectedIndex = FinishedItemsList.Items.Count - 1
                bListBoxHasFocus2 = True
                FinishedItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            FinishedItemsList.BeginUpdate()
            Dim kvPair As KeyValuePair(Of String, String)
            For Each kvPair In mydict
                FinishedItemsList.Items.Add(kvPair.Key)
            Next
            FinishedItemsList.EndUpdate()
            If FinishedItemsList.Items.Count > 0 Then
                If FinishedItemsList.Items.Count < 20 Then
                    FinishedItemsList.Height = CInt(15 * FinishedItemsList.Items.Count)
                Else
                    FinishedItemsList.Height = 245
                End If
                FinishedItemsList.Visible = True
                FinishedItemsList.SelectedIndex = FinishedItemsList.Items.Count - 1
                bListBoxHasFocus2 = True
                FinishedItemsList.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Picking a finished item only fills the name; unlike the raw-item list, no unit or price is
    ''' loaded. finishittodesign2 runs after the text is set, so the list that TextChanged refilled
    ''' is hidden again.
    ''' </summary>
    Private Sub listfinishitems_KeyDown(sender As Object, e As KeyEventArgs) Handles FinishedItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            FinishedItemTextBox.Text = CStr(FinishedItemsList.SelectedItem)
            RemarksTextBox.Focus()
            finishittodesign2()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            finishittodesign2()
            e.Handled = True
        End If
    End Sub

    Private Sub listfinishitems_MouseClick(sender As Object, e As MouseEventArgs) Handles FinishedItemsList.MouseClick
        Dim index = CInt(FinishedItemsList.Items.Count)
        If index > 0 And FinishedItemsList.SelectedIndex > -1 Then
            FinishedItemTextBox.Text = CStr(FinishedItemsList.SelectedItem)
            RemarksTextBox.Focus()
            finishittodesign2()
        End If
    End Sub

    ''' <summary>
    ''' Same one-shot focus-flag logic as txtrawitem_Leave.
    ''' </summary>
    Private Sub txtfinishitems_Leave(sender As Object, e As EventArgs) Handles FinishedItemTextBox.Leave
        If bListBoxHasFocus2 = True Then
            bListBoxHasFocus2 = False
            Exit Sub
        End If
        finishittodesign2()
    End Sub

    Private Sub listfinishitems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles FinishedItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            FinishedItemTextBox.Text = CStr(FinishedItemsList.SelectedItem)
            RemarksTextBox.Focus()
            finishittodesign2()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Marks Tab as an input key for the finished-item text box, so its KeyDown handler receives it
    ''' as well.
    ''' </summary>
    Private Sub txtfinishitems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles FinishedItemTextBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ActiveCheckBox.Focus()
            finishittodesign2()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Line total = quantity × unit cost, rounded to 2 places. Val reads the leading number, so
    ''' empty text counts as 0. For example, quantity 2.5 and cost 12.345 give 30.8625, which rounds
    ''' to 30.86. A quantity of 0 or less shows 0.00.
    ''' </summary>
    Private Sub txtqty_TextChanged(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        Dim result As New Decimal
        result = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(result)
            Exit Sub
        End If

        result = CDec(Val(QuantityTextBox.Text) * Val(UnitCostTextBox.Text))
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(result, 2))

    End Sub

    ''' <summary>
    ''' The same computation runs when the unit cost changes, so the total follows whichever of the
    ''' two fields was edited last. Only the quantity is tested for being positive.
    ''' </summary>
    Private Sub txtsaleprice_TextChanged(sender As Object, e As EventArgs) Handles UnitCostTextBox.TextChanged
        Dim result As New Decimal
        result = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(result, 2))
            Exit Sub
        End If

        result = CDec(Val(QuantityTextBox.Text) * Val(UnitCostTextBox.Text))
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(result, 2))
    End Sub

    ''' <summary>
    ''' Adds the entered line to _componentTable, or merges it into an existing line. The user must
    ''' hold either the Add or the Update right.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddComponentButton.Click
        If UserRights.IsAllowed("bill_of_material", "Add") = False And UserRights.IsAllowed("bill_of_material", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The name is normalised by AppUtilities.ToTitleCase before validation, lookup and
        ' storage.
        Dim sitemname As String = AppUtilities.ToTitleCase(Trim(RawItemTextBox.Text))
        Dim sUoM As String = Trim(UnitComboBox.Text)
        Dim sqty As String = Trim(QuantityTextBox.Text)
        Dim ssaleprice As String = Trim(UnitCostTextBox.Text)
        Dim stotprice As String = Trim(TotalPriceTextBox.Text)

        ' On any missing or zero field, each field gets its own error icon, so several problems
        ' show at once, and the line is rejected. On success, all four icons are cleared.
        If sitemname = "" Or sUoM = "" Or sqty = "" Or ssaleprice = "" Or stotprice = "" Or (Val(ssaleprice) = 0) Or (Val(sqty) = 0) Then
            If sUoM = "" Then
                UnitErrorIcon.Visible = True
            Else
                UnitErrorIcon.Visible = False
            End If

            If sitemname = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If

            If sqty = "" Or (Val(sqty) <= 0) Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If

            If ssaleprice = "" Or (Val(ssaleprice) <= 0) Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        Else
            UnitErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QuantityErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False
        End If

        ' The name must exist as a product; its Id is then looked up by the same normalised name.
        If Not DatabaseChecks.ProductNameExists(sitemname) Then
            ProductErrorIcon.Visible = True
            MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", Trim(RawItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            RawItemTextBox.Focus()
            Exit Sub
        Else
            ProductErrorIcon.Visible = False
        End If

        Dim sitemid As String = BillingData.GetProductIdByName(sitemname)

        ' The next serial is the row count plus one, so an empty table gets 1.
        Dim srowposi As Integer
        If _componentTable.Rows.Count <= 0 Then
            srowposi = 1
        Else
            srowposi = _componentTable.Rows.Count + 1
        End If

        Dim irowIndex As Integer = 0
        ' Looks for an existing row with the same item at the same unit price. The price is
        ' formatted with the invariant culture so the filter expression always uses "." as the
        ' decimal point. When FirstOrDefault finds no row it returns Nothing, and IndexOf then
        ' gives -1.
        irowIndex = _componentTable.Rows.IndexOf(_componentTable.Select(String.Format("ItemId = {0} and SalePrice = {1}", sitemid, CDec(Val(ssaleprice)).ToString(System.Globalization.CultureInfo.InvariantCulture))).FirstOrDefault)

        ' A new item or a new price adds a row. The same item at the same price merges instead:
        ' adding 2 and then 3 of an item at 12.50 gives one row with Qty 5 and TotalPrice 62.50.
        If irowIndex < 0 Then
            _componentTable.Rows.Add(srowposi, CType(sitemid, Integer), sitemname, sUoM, sqty, CType(ssaleprice, Decimal), stotprice)
        Else
            ' The merged quantity is summed as Decimal or as Integer, depending on
            ' DashboardForm.DecimalQuantityEnabled, and then stored back as text.
            If DashboardForm.DecimalQuantityEnabled Then
                _componentTable.Rows(irowIndex).Item("Qty") = CType(sqty, Decimal) + CType(_componentTable.Rows(irowIndex).Item("Qty"), Decimal)
            Else
                _componentTable.Rows(irowIndex).Item("Qty") = CType(sqty, Integer) + CType(_componentTable.Rows(irowIndex).Item("Qty"), Integer)
            End If
            _componentTable.Rows(irowIndex).Item("TotalPrice") = CType(stotprice, Decimal) + CType(_componentTable.Rows(irowIndex).Item("TotalPrice"), Decimal)
        End If

        ' Rebinds and scrolls so that the newest or merged row is in view.
        Me.ComponentsGrid.DataSource = _componentTable
        Me.ComponentsGrid.ClearSelection()
        Me.ComponentsGrid.FirstDisplayedScrollingRowIndex = Me.ComponentsGrid.RowCount - 1

        ' Clears the entry fields so populate_itemdetails, which runs only while the total box is
        ' empty, can load the next item.
        clearadd()
        Me.RawItemTextBox.Focus()

        ' Compute returns DBNull on an empty table, which is mapped to 0. The en-IN N2 format
        ' groups digits in the Indian style, so 123456.5 displays as "1,23,456.50".
        dcostperq = CType(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")), Decimal)
        BalanceLabel.Text = "Price Per Unit : " & Defaults.CurrencySymbol & " " & dcostperq.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Order matters here. Clearing the quantity makes txtqty_TextChanged write "0.00" into the
    ''' total, so the total box is cleared last and ends up empty.
    ''' </summary>
    Private Sub clearadd()
        RawItemTextBox.Text = ""
        UnitComboBox.Text = ""
        QuantityTextBox.Text = ""
        UnitCostTextBox.Text = ""
        TotalPriceTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Public, so code outside this form can rebind the grid and re-total after changing
    ''' _componentTable. It leaves the scroll position alone.
    ''' </summary>
    Public Sub RefreshGridTotals()
        Me.ComponentsGrid.DataSource = _componentTable
        Me.ComponentsGrid.ClearSelection()
        dcostperq = CType(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")), Decimal)
        BalanceLabel.Text = "Price Per Unit : " & Defaults.CurrencySymbol & " " & dcostperq.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Loads the unit and cost for the typed name, but only while the total box is empty, that is,
    ''' at the start of a new line. An unknown name clears the line and returns focus to the item
    ''' box.
    ''' </summary>
    Private Sub populate_itemdetails()
        If Trim(RawItemTextBox.Text) <> "" Then
            If Trim(TotalPriceTextBox.Text) = "" Then
                RawItemTextBox.Text = AppUtilities.ToTitleCase(Trim(RawItemTextBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(RawItemTextBox.Text)) Then
                    populate_itemdetails2(Trim(RawItemTextBox.Text))
                Else
                    UnitComboBox.Text = ""
                    QuantityTextBox.Text = ""
                    UnitCostTextBox.Text = ""
                    RawItemTextBox.Text = ""
                    RawItemTextBox.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the UoM and PurchasePrice of the non-deleted product with this exact name.
    ''' PurchasePrice becomes the unit cost. A blank quantity defaults to 1: with cost 40 the total
    ''' first shows 0.00, and then 40.00 once the quantity is set.
    ''' </summary>
    Private Sub populate_itemdetails2(sItemName As String)
        cn.Open()
        Dim query = "Select Id, UoM, PurchasePrice from ProductMaster where ProductName = @ProductName and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(query, cn)
        cmd.Parameters.AddWithValue("ProductName", sItemName)
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader

        If rdr.Read Then
            If rdr("UoM") IsNot DBNull.Value Then
                UnitComboBox.Text = rdr("UoM").ToString
            Else
                UnitComboBox.Text = ""
            End If

            If rdr("PurchasePrice") IsNot DBNull.Value Then
                UnitCostTextBox.Text = rdr("PurchasePrice").ToString
            Else
                UnitCostTextBox.Text = ""
            End If

            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If

            QuantityTextBox.Focus()
        Else
            UnitComboBox.Text = ""
            QuantityTextBox.Text = ""
            UnitCostTextBox.Text = ""
            RawItemTextBox.Text = ""
            RawItemTextBox.Focus()
        End If

        ' The reader is closed before the connection so that cn can be opened again later.
        rdr.Close()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Save and Print share fsubmit_click; the mode string decides only what happens after the
    ''' commit.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        fsubmit_click("Save")
    End Sub


    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        fsubmit_click("Print")
    End Sub

    ''' <summary>
    ''' Runs the permission and settings gates and the validations, then writes the record. For a
    ''' new record, it takes a number from AppSettings and advances the counter there, then inserts
    ''' or updates the BoMRegister header. On update, it deletes the old particulars before
    ''' inserting every row of _componentTable. All writes share one transaction, and any failure
    ''' rolls back, closes cn and exits.
    ''' </summary>
    Private Sub fsubmit_click(sfor As String)
        ' Two settings checks can stop the save before any other check runs.
        If AccessControl.IsAdminMode Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Defaults.ShowIrn = True Then
            If Defaults.ShowExpiry = False Then
                MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' An empty sbomid means a new record; otherwise it holds the Id being edited.
        If sbomid = String.Empty Then
            If UserRights.IsAllowed("bill_of_material", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to save new bill of material?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If UserRights.IsAllowed("bill_of_material", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update bill of material?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        'Check Client Validation
        Dim bcheck As Boolean = False
        If Trim(FinishedItemTextBox.Text) = "" Then
            bcheck = True
            If Trim(FinishedItemTextBox.Text) = "" Then
                FinishedItemErrorIcon.Visible = True
            Else
                FinishedItemErrorIcon.Visible = False
            End If

        End If

        ' A blank finished item never saves, because all the save logic sits in the Else branch.
        ' The message appears only when DashboardForm.ConfirmActions is on; otherwise the click
        ' does nothing.
        If bcheck Then
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If Not DatabaseChecks.ProductNameExists(Trim(FinishedItemTextBox.Text)) Then
                FinishedItemErrorIcon.Visible = True
                MessageBox.Show(String.Format("Invalid Finished Item Name '{0}'!!", Trim(FinishedItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FinishedItemTextBox.Focus()
                Exit Sub
            Else
                FinishedItemErrorIcon.Visible = False
            End If

            ' At least one component row is required.
            If ComponentsGrid.RowCount <= 0 Then
                RawItemTextBox.Focus()
                MessageBox.Show("Please add atleast one item in bill of material!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sfiniteitemid As String = String.Empty
            Dim sfinishitemnm As String = AppUtilities.ToTitleCase(Trim(FinishedItemTextBox.Text))

            ' A new record looks up the finished item Id by name. An update reuses the Id loaded
            ' from the record.
            If sbomid = String.Empty Then
                sfiniteitemid = BillingData.GetProductIdByName(sfinishitemnm)
            Else
                sfiniteitemid = sfinishitemno
            End If

            Dim sremarks As String = Trim(RemarksTextBox.Text)
            Dim ssystemgenbomid As String = String.Empty
            Dim ssystemgenbomno As String = String.Empty
            ' These two status strings are the same values that populatestockbalance maps back
            ' onto ActiveCheckBox.
            Dim sstatus As String = "NOT ACTIVE"

            If ActiveCheckBox.Checked Then
                sstatus = "ACTIVE"
            End If

            Dim iforeignkey As Integer
            Dim ssql As String = String.Empty

            ' Everything from here to Commit runs in one transaction, so the counter update, the
            ' header and the particulars are kept or discarded together.
            cn.Open()
            Dim transactionsave As SqlCeTransaction = cn.BeginTransaction()

            ' A new number needs both BoMSeq and BoMIDFormat. ExpandTemplate builds the BoMNo that
            ' is saved. IncrementCounter produces the next counter value, which the UPDATE below
            ' writes back to AppSettings.
            If sbomid = String.Empty Then
                Dim bsavenew As Boolean = False
                Dim systemnow As DateTime = New DateTime
                systemnow = Now
                Using cmd As New SqlCeCommand()
                    cmd.Transaction = transactionsave
                    cmd.Connection = cn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "Select BoMSeq, BoMIDFormat from AppSettings"
                    Using renbr As SqlCeDataReader = cmd.ExecuteReader
                        If renbr.Read Then
                            If Not renbr("BoMSeq") Is DBNull.Value AndAlso Not renbr("BoMIDFormat") Is DBNull.Value Then
                                ssystemgenbomno = TemplateFormatter.ExpandTemplate(CStr(renbr("BoMSeq")), CStr(renbr("BoMIDFormat")), bsavenew, systemnow)
                                ssystemgenbomid = TemplateFormatter.IncrementCounter(CStr(renbr("BoMSeq")), bsavenew, systemnow)
                            Else
                                ' The reader is closed before rolling back, and the connection is
                                ' closed afterwards, so cn is left closed for the next attempt.
                                renbr.Close()
                                Try
                                    transactionsave.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 1 RB")
                                    MessageBox.Show("Incorrect BoM Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If cn.State = Data.ConnectionState.Open Then
                                    cn.Close()
                                End If
                                MessageBox.Show("Incorrect BoM Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect bom settings found!!", "Error", "BoM Save 1")
                                Exit Sub
                            End If
                        Else
                            renbr.Close()
                            Try
                                transactionsave.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 2 RB")
                                MessageBox.Show("Incorrect BoM Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If cn.State = Data.ConnectionState.Open Then
                                cn.Close()
                            End If
                            MessageBox.Show("Incorrect BoM Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect BoM Settings Found!!", "Error", "BoM Save 2")
                            Exit Sub
                        End If
                    End Using
                End Using

                ssql = String.Empty

                ' Stores the advanced counter inside the same transaction, so a failed save leaves
                ' the counter unchanged.
                ssql = "UPDATE AppSettings SET BoMSeq = @BoMSeq"

                Using cmdupdcomp As New SqlCeCommand()
                    With cmdupdcomp
                        .Transaction = transactionsave
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = ssql
                        .Parameters.AddWithValue("@BoMSeq", ssystemgenbomid)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transactionsave.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "BoM Save 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 3")
                            Exit Sub
                        End Try
                    End With
                End Using
            Else
                ssystemgenbomno = sbomno
            End If

            ssql = String.Empty
            ' The insert sets BoMNo and TranDate. The update leaves both as stored and reuses the
            ' @CreatedBy and @CreatedOn values for UpdatedBy and UpdatedOn.
            If sbomid = String.Empty Then
                ssql = ssql & "INSERT INTO BoMRegister (TranDate, BoMNo, ItemId, ItemName, Status, Amount, Remarks, IsReverseBoM, CreatedBy, CreatedOn) "
                ssql = ssql & "VALUES (@TranDate, @BoMNo, @ItemId, @ItemName, @Status, @Amount, @Remarks, @IsReverseBoM, @CreatedBy, @CreatedOn)"
            Else
                ssql = ssql & "Update BoMRegister set ItemId = @ItemId, ItemName = @ItemName, Status = @Status, Amount = @Amount, Remarks = @Remarks, IsReverseBoM = @IsReverseBoM, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If

            Using cmdsave As New SqlCeCommand()
                With cmdsave
                    .Transaction = transactionsave
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = ssql
                    .Parameters.AddWithValue("@BoMNo", ssystemgenbomno)
                    .Parameters.AddWithValue("@ItemId", sfiniteitemid)
                    .Parameters.AddWithValue("@ItemName", sfinishitemnm)
                    ' TranDate holds only the date part of the current time, while CreatedOn holds
                    ' the full timestamp.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@Status", sstatus)
                    ' The header Amount is the per-unit cost summed from the component totals.
                    .Parameters.AddWithValue("@Amount", dcostperq)
                    .Parameters.AddWithValue("@Remarks", sremarks)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", sbomid)

                    If ReverseBomCheckBox.Checked Then
                        .Parameters.AddWithValue("@IsReverseBoM", True)
                    Else
                        .Parameters.AddWithValue("@IsReverseBoM", False)
                    End If

                    Try
                        .ExecuteNonQuery()

                        If sbomid = String.Empty Then
                            ' @@IDENTITY, run on the same connection and transaction, returns the
                            ' Id just inserted. This becomes BoMTranId for every particular row.
                            .CommandText = "Select @@IDENTITY"
                            iforeignkey = Convert.ToInt32(.ExecuteScalar())
                        Else
                            iforeignkey = CInt(sbomid)
                        End If

                    Catch ex As Exception
                        Try
                            transactionsave.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "BoM Save 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 4")
                        Exit Sub
                    End Try

                End With
            End Using

            ' On update, all stored particulars are deleted and re-inserted from _componentTable,
            ' so grid edits and removals take effect only through this save.
            If sbomid <> String.Empty Then
                ssql = String.Empty

                ssql = ssql & "Delete from BoMParticulars where BoMTranId = @Id"
                Using cmd As New SqlCeCommand()
                    With cmd
                        .Transaction = transactionsave
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = ssql
                        .Parameters.AddWithValue("@Id", sbomid)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transactionsave.Rollback()
                            Catch ex2 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "BoM Save 5 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 5")
                            Exit Sub
                        End Try

                    End With
                End Using
            End If

            Dim serialno As String = String.Empty
            Dim itemid As String = String.Empty
            Dim itemname As String = String.Empty
            Dim uom As String = String.Empty
            Dim qty As String = String.Empty
            Dim saleprice As String = String.Empty
            Dim totalprice As String = String.Empty

            ssql = String.Empty

            ssql = ssql & "INSERT INTO BoMParticulars (BoMTranId, BoMNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount) "
            ssql = ssql & "VALUES (@BoMTranId, @BoMNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Amount)"

            ' Each row is written with its current 1-based Id as ItemSerialNo, under the header's
            ' BoMNo.
            For Each drow As DataRow In _componentTable.Rows
                serialno = drow("Id").ToString
                itemid = drow("ItemId").ToString
                itemname = drow("ItemName").ToString
                uom = drow("UoM").ToString
                qty = drow("Qty").ToString
                saleprice = drow("SalePrice").ToString
                totalprice = drow("TotalPrice").ToString

                Using cmd As New SqlCeCommand()
                    With cmd
                        .Transaction = transactionsave
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = ssql
                        .Parameters.AddWithValue("@BoMTranId", iforeignkey)
                        .Parameters.AddWithValue("@BoMNo", ssystemgenbomno)
                        .Parameters.AddWithValue("@ItemSerialNo", serialno)
                        .Parameters.AddWithValue("@ItemId", itemid)
                        .Parameters.AddWithValue("@ItemName", itemname)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@Unit", uom)
                        .Parameters.AddWithValue("@SalePrice", saleprice)
                        .Parameters.AddWithValue("@Amount", totalprice)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transactionsave.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "BoM Save 6 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Save 6")
                            Exit Sub
                        End Try
                    End With
                End Using
            Next

            ' CommitMode.Immediate makes SQL Server Compact flush the changes to the database file
            ' as part of the commit.
            transactionsave.Commit(CommitMode.Immediate)
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

            ' Records the outcome for addbom_Closing. Only one of the two flags is set per save.
            If sbomid = String.Empty Then
                ssavedbomno = ssystemgenbomno
                boolnewsave = True
                DatabaseLogging.LogEvent(String.Format("BoM No.'{0}' saved successfully", ssystemgenbomno), "User", "BoM Save")
            Else
                ssavedbomno = ssystemgenbomno
                boolupdate = True
                DatabaseLogging.LogEvent(String.Format("BoM No.'{0}' updated successfully", ssystemgenbomno), "User", "BoM Save")
            End If

            ' For Print, the record Id is passed to PrintPreviewForm, and the preview opens only
            ' when this form has an owner named one of the two form names below. The form closes
            ' either way.
            If sfor = "Save" Then
                Me.Close()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            If Not Me.Owner Is Nothing Then
                PrintPreviewForm._recordId = CStr(iforeignkey)
                PrintPreviewForm._documentType = "Bill of Materials"
                If PrintPreviewForm.Visible = False Then
                    If Me.Owner.Name = "frmsearchbom" Then
                        PrintPreviewForm.Show(BomSearchForm)
                    End If
                    If Me.Owner.Name = "frmdashboard" Then
                        PrintPreviewForm.Show(DashboardForm)
                    End If
                End If
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Tells the owning search form that a record was added or updated, and refreshes its list,
    ''' only when exactly one of the save flags is set. Nothing is reported when the form closes
    ''' without saving.
    ''' </summary>
    Private Sub addbom_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmsearchbom" Then
                If boolupdate = False And boolnewsave = True Then
                    BomSearchForm.ShowMessage("BoM No. '" & ssavedbomno & "' added successfully!!")
                    BomSearchForm.RefreshBoms()
                End If

                If boolupdate = True And boolnewsave = False Then
                    BomSearchForm.ShowMessage("BoM No. '" & ssavedbomno & "' updated successfully!!")
                    BomSearchForm.RefreshBoms()
                End If
            End If
        End If

        bformclosing = True
        disposecontrols()
    End Sub

    ''' <summary>
    ''' Runs from Closing, after which the two text boxes and the component table can no longer be
    ''' used.
    ''' </summary>
    Private Sub disposecontrols()
        FinishedItemTextBox.Dispose()
        RawItemTextBox.Dispose()
        Me._componentTable.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form, returning focus to the search form if that is the owner. PageDown
    ''' moves to the grid. Ctrl+S, Ctrl+P and Ctrl+A click their buttons, so they pass through the
    ''' same rights and validation checks.
    ''' </summary>
    Private Sub addbom_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchbom" Then
                    BomSearchForm.Focus()
                End If
            End If

            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.PageDown Then
            ComponentsGrid.Focus()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddComponentButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog modally for the row recorded by the last grid click.
    ''' </summary>
    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditParticularMenuItem.Click
        Dim particularForm As New BomParticularEditForm With {._rowIndex = _selectedRowIndex}
        particularForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the row menu near the mouse pointer, converted to a position relative to the form. The
    ''' row index is stored after the menu opens, which still comes before the user can pick a menu
    ''' item.
    ''' </summary>
    Private Sub dataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ComponentsGrid.CellClick
        If Not e.RowIndex < 0 Then
            Dim loc As Point = New Point
            Dim x As Integer = MousePosition.X - Location.X - 5
            Dim y As Integer = MousePosition.Y - Location.Y - 23
            loc = New Point(x, y)
            GridContextMenu.Show(Me, loc)
            _selectedRowIndex = ComponentsGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the same edit dialog directly, without the menu.
    ''' </summary>
    Private Sub dataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ComponentsGrid.CellDoubleClick
        If Not e.RowIndex < 0 Then
            _selectedRowIndex = e.RowIndex
            Dim particularForm As New BomParticularEditForm With {._rowIndex = _selectedRowIndex}
            particularForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Removes the chosen row only from _componentTable; the note tells the user it reaches the
    ''' database only on save. Defaults to No.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveParticularMenuItem.Click
        If MessageBox.Show("Are you sure to remove selected particular?" + Environment.NewLine + Environment.NewLine _
                           + "Note : You need to save this bill of material to finalize this action.", "User Confirmation", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If

        ' Delete on a row in the Added state, which is how Rows.Add leaves it, removes it from the
        ' collection at once. The loop below then renumbers the rows that remain: deleting the
        ' second of rows 1, 2 and 3 leaves 1 and 2.
        _componentTable.Rows(_selectedRowIndex).Delete()
        Dim id As Integer = 1
        Dim idx As Integer = 0
        For Each drow As DataRow In _componentTable.Rows
            _componentTable.Rows(idx).Item("Id") = id
            id += 1
            idx += 1
        Next
        idx = 0

        Me.ComponentsGrid.DataSource = _componentTable
        Me.ComponentsGrid.ClearSelection()

        dcostperq = CType(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")), Decimal)
        BalanceLabel.Text = "Price Per Unit : " & Defaults.CurrencySymbol & " " & dcostperq.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Hides the finished-item list if it is open. The raw-item list is only emptied, and only when
    ''' it is already hidden.
    ''' </summary>
    Private Sub finishit()
        If FinishedItemsList.Visible = True Then
            finishittodesign2()
        End If
        If RawItemsList.Visible = False Then
            finishittodesign()
        End If
    End Sub

    ''' <summary>
    ''' Clicks on the group boxes, the form, the balance panel and its label all call finishit, so a
    ''' click on empty space closes the open finished-item list.
    ''' </summary>
    Private Sub GroupBox7_Click(sender As Object, e As EventArgs) Handles BillOfMaterialGroup.Click
        finishit()
    End Sub

    Private Sub GroupBox1_Click(sender As Object, e As EventArgs) Handles ComponentItemsGroup.Click
        finishit()
    End Sub

    Private Sub GroupBox3_Click(sender As Object, e As EventArgs) Handles ActionsGroup.Click
        finishit()
    End Sub

    Private Sub listfinishitems_LostFocus(sender As Object, e As EventArgs) Handles FinishedItemsList.LostFocus
        If FinishedItemTextBox.Focused = False Then
            finishittodesign2()
        End If
    End Sub

    Private Sub addbom_Click(sender As Object, e As EventArgs) Handles Me.Click
        finishit()
    End Sub
    Private Sub PanelBalance_Click(sender As Object, e As EventArgs) Handles BalancePanel.Click
        finishit()
    End Sub

    Private Sub lblbalance_Click(sender As Object, e As EventArgs) Handles BalanceLabel.Click
        finishit()
    End Sub

    ''' <summary>
    ''' This also fires when a raw item is picked, because those handlers move focus to the unit
    ''' box.
    ''' </summary>
    Private Sub cmbuom_GotFocus(sender As Object, e As EventArgs) Handles UnitComboBox.GotFocus
        finishit()
    End Sub

    ''' <summary>
    ''' Loads a stored record by Id. The header is read through cn. The particulars, filtered to
    ''' Deleted = 0 and ordered by Id, are read through a separate connection and copied into
    ''' _componentTable, renumbered from 1. An empty Id shows an error and closes the form.
    ''' </summary>
    Private Sub populatestockbalance(sItem As String)
        If sItem = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        cn.Open()

        Dim msqlstr As String = "Select * from BoMRegister where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(msqlstr, cn)
        cmd.Parameters.AddWithValue("Id", sItem)
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader

        If rdr.Read Then
            If rdr("BoMNo") IsNot DBNull.Value Then
                sbomno = rdr("BoMNo").ToString
            End If

            If rdr("ItemId") IsNot DBNull.Value Then
                sfinishitemno = rdr("ItemId").ToString
                ' The handler is detached while the name is set, so loading a record does not pop
                ' open the filtered finished-item list.
                RemoveHandler FinishedItemTextBox.TextChanged, AddressOf txtfinishitems_TextChanged
                FinishedItemTextBox.Text = BillingData.GetProductNameById(rdr("ItemId").ToString)
                AddHandler FinishedItemTextBox.TextChanged, AddressOf txtfinishitems_TextChanged
            End If

            If rdr("Status") IsNot DBNull.Value Then
                ' Any status other than "ACTIVE", including "NOT ACTIVE", leaves the box
                ' unchecked.
                Select Case rdr("Status").ToString
                    Case "ACTIVE"
                        ActiveCheckBox.Checked = True
                    Case "NOT ACTIVE"
                        ActiveCheckBox.Checked = False
                    Case Else
                        ActiveCheckBox.Checked = False
                End Select
            End If

            If rdr("IsReverseBoM") IsNot DBNull.Value Then
                If CBool(rdr("IsReverseBoM")) Then
                    ReverseBomCheckBox.Checked = True
                Else
                    ReverseBomCheckBox.Checked = False
                End If
            End If

            If rdr("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = rdr("Remarks").ToString
            End If
            ' The title shows the finished item name and the stored BoM number.
            Me.Text = FinishedItemTextBox.Text & " (BoM No.: " & sbomno & ") - Bill of Material Details"

        End If

        rdr.Close()

        Dim query As String = "SELECT * from BoMParticulars where BoMTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim dt As New DataTable
        ' The particulars are filled through their own connection while cn is still open; cn is
        ' closed only after this block.
        Using cnparticulars As New SqlCeConnection(con)
            Using cmdexc As New SqlCeCommand(query, cnparticulars)
                cmdexc.Parameters.AddWithValue("@Id", sItem)
                Using sda As New SqlCeDataAdapter(cmdexc)
                    sda.Fill(dt)
                End Using
            End Using
        End Using

        cn.Close()

        Dim i As Integer = 1
        Dim itemidz As String = String.Empty
        Dim itemnamez As String = String.Empty
        Dim uomz As String = String.Empty
        Dim qtyz As String = String.Empty
        Dim saleprcz As String = String.Empty
        Dim amtz As String = String.Empty

        For Each drow As DataRow In dt.Rows
            itemidz = String.Empty
            itemnamez = String.Empty
            uomz = String.Empty
            qtyz = String.Empty
            saleprcz = String.Empty
            amtz = String.Empty

            itemidz = drow("ItemId").ToString
            itemnamez = drow("ItemName").ToString
            uomz = drow("Unit").ToString
            qtyz = drow("Qty").ToString
            saleprcz = drow("SalePrice").ToString
            amtz = drow("Amount").ToString

            ' Amount arrives as text, and the TotalPrice column converts it to Decimal.
            _componentTable.Rows.Add(i, CType(itemidz, Integer), itemnamez, uomz, qtyz, CType(saleprcz, Decimal), amtz)
            i += 1
        Next

        Me.ComponentsGrid.DataSource = _componentTable
        Me.ComponentsGrid.ClearSelection()

        ' Same totalling as btnadd_Click, so a loaded record shows its per-unit cost at once.
        dcostperq = CType(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")), Decimal)
        BalanceLabel.Text = "Price Per Unit : " & Defaults.CurrencySymbol & " " & dcostperq.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        bprint = False
    End Sub

    ''' <summary>
    ''' In decimal mode, the box accepts digits, control keys and a single ".", with at most three
    ''' digits after the point: "1.234" has length 5 with the point at index 1, which gives 4 and
    ''' blocks further digits. The check ignores the caret position. In integer mode, only digits
    ''' and control keys are accepted.
    ''' </summary>
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled Then
            If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If
            If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Else
            If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, control keys and one ".", with at most two decimal places. The limit applies
    ''' only when the caret is after the point: with "12.34", a digit can still be typed at the
    ''' start to give "912.34".
    ''' </summary>
    Private Sub txtsaleprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UnitCostTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If UnitCostTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If UnitCostTextBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
            If UnitCostTextBox.SelectionStart > UnitCostTextBox.Text.IndexOf(".") Then
                If UnitCostTextBox.Text.Length - UnitCostTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
End Class
