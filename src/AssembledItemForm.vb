' Records an assembly transaction, in which a chosen bill of materials is turned into stock
' movements for one item and its components. Picking an active BoM fills _componentTable with that
' BoM's components at their per-unit quantities. Each edit of the quantity box then runs
' CalculateStock, which scales component quantity, cost and projected stock and rebinds the grid.
' Saving writes the header, the component lines and the stock ledger rows inside one transaction.
' An empty RowId means a new record; a RowId handed over by the dashboard switches the form into
' edit mode through LoadDetails.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class AssembledItemForm
    ''' <summary>
    ''' One connection shared by every query in the form. Each method opens it and must close it
    ''' before another method opens it, because ADO.NET throws when Open is called on a connection
    ''' that is already open.
    ''' </summary>
    Private ReadOnly Conn As String = BillingData.GetConnectionString()
    Private ReadOnly SQLConn As New SqlCeConnection(Conn)
    Private ReadOnly appcur As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Id of the AssembledRegister row being edited. Empty means a new record, and CalculateStock
    ''' and the save routine both branch on it.
    ''' </summary>
    Private RowId As String = String.Empty
    ''' <summary>
    ''' Assembled number read by LoadDetails. An update writes it back unchanged, so editing never
    ''' consumes a new sequence number.
    ''' </summary>
    Private AsmNo As String = String.Empty
    ''' <summary>
    ''' BoM number and BoM Id saved with the header. LoadBoMDetails fills them for a new record,
    ''' LoadDetails fills them for an edit, and the combo handler clears them first.
    ''' </summary>
    Private AsmBoMNo As String = String.Empty
    Private AsmBoMId As String = String.Empty
    ''' <summary>
    ''' Stock tracker id loaded with an existing record. It groups that record's ItemRegister rows
    ''' so an update can flag them deleted and write fresh ones under the same id.
    ''' </summary>
    Private AsmTrackerId As String = String.Empty
    ''' <summary>
    ''' Assembled item id from the chosen BoM, used for new records. AsmItemNo below holds the id
    ''' stored on an edited record, and the save routine picks between the two by RowId.
    ''' </summary>
    Private AsmItemId As String = String.Empty
    Private AsmItemNo As String = String.Empty
    ''' <summary>
    ''' Sum of the TotalPrice column, recomputed after every change to the table. It is shown in
    ''' BalanceLabel and saved as the header Amount.
    ''' </summary>
    Private AsmTotalAmt As Decimal = 0D
    ''' <summary>
    ''' Number of the last saved record. The Closing handler reads it together with isAdded and
    ''' isUpdated to post a status message on the search form.
    ''' </summary>
    Private NewNo As String = String.Empty
    Private isAdded As Boolean = False
    Private isUpdated As Boolean = False
    Private isClosed As Boolean = False
    ''' <summary>
    ''' False means the components are consumed to produce the item (many to one). True means the
    ''' item is broken into its components. The flag flips the sign of the stock projection in
    ''' CalculateStock and swaps DrQty and CrQty in the ledger rows.
    ''' </summary>
    Private isReverseBoM As Boolean = False
    ''' <summary>
    ''' Rows bound to ComponentGrid, with columns defined in SetupParticularDataTable. It is Friend,
    ''' like IndexNo, so it can be reached from outside the form. Qty, OrgQty, Available and
    ''' OrgAvailable are strings, so all arithmetic on them goes through Val.
    ''' </summary>
    Friend _componentTable As New DataTable
    ''' <summary>
    ''' Index of the grid row last clicked or double-clicked, passed to ParticularEditForm as the
    ''' row to edit.
    ''' </summary>
    Friend IndexNo As Integer = 0
    ''' <summary>
    ''' Assembly quantity that the current Qty and Available values were computed from.
    ''' CalculateStock compares the new quantity with it and then overwrites it.
    ''' </summary>
    Private OrgQty As Decimal = 0D
    Private NewQty As Decimal = 0D

    ''' <summary>
    ''' Order matters here: the table columns must exist before LoadBoMNo runs. LoadBoMNo ends by
    ''' selecting the placeholder, which fires the combo handler and clears the table. Only after
    ''' that may LoadDetails fill the form for an existing record.
    ''' </summary>
    Private Sub frmaddassembled_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users holding the date-lock right get a disabled picker. The transaction date then stays
        ' at its default, or at the date LoadDetails sets.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then DatePicker.Enabled = False
        SetupParticularDataTable()
        LoadBoMNo()
        ComponentGrid.AutoGenerateColumns = False
        ComponentGrid.RowTemplate.Height = 30
        BalanceLabel.Text = "Total Cost : " & Defaults.CurrencySymbol & " 0.00"
        ' DocumentNumber is a one-shot handoff from the dashboard. It is copied into RowId and
        ' cleared at once, so the next form opened from there starts as a new record.
        If DashboardForm.DocumentNumber <> String.Empty Then
            RowId = DashboardForm.DocumentNumber
            DashboardForm.DocumentNumber = String.Empty
            LoadDetails(RowId)
        End If
    End Sub

    ''' <summary>
    ''' Id is the 1-based serial shown in the grid and saved as ItemSerialNo. OrgQty is the BoM's
    ''' quantity per unit of assembly, and Qty is that figure scaled by the entered quantity.
    ''' OrgAvailable is the stock baseline, and Available is the projection after this transaction.
    ''' </summary>
    Private Sub SetupParticularDataTable()
        _componentTable.Columns.Add("Id", GetType(Integer))
        _componentTable.Columns.Add("ItemId", GetType(Integer))
        _componentTable.Columns.Add("ItemName", GetType(String))
        _componentTable.Columns.Add("UoM", GetType(String))
        _componentTable.Columns.Add("OrgQty", GetType(String))
        _componentTable.Columns.Add("Qty", GetType(String))
        _componentTable.Columns.Add("SalePrice", GetType(Decimal))
        _componentTable.Columns.Add("TotalPrice", GetType(Decimal))
        _componentTable.Columns.Add("Available", GetType(String))
        _componentTable.Columns.Add("OrgAvailable", GetType(String))
    End Sub

    ''' <summary>
    ''' Fills the BoM combo with active, non-deleted BoMs, showing each as its number followed by
    ''' the item name in parentheses. A placeholder row with Id 0 is inserted at index 0. The rest
    ''' of the form treats SelectedIndex 0 as "no BoM chosen".
    ''' </summary>
    Private Sub LoadBoMNo()

        Dim da As New SqlCeDataAdapter()
        Dim dsBoM As New DataSet()
        Dim RecQueryString As String = Nothing

        RecQueryString = "SELECT Id, BoMNo + ' (' + ItemName + ')' as BoMNo FROM BoMRegister where Status = 'ACTIVE' and Deleted = 0 order by Id ASC"

        ' The adapter is given an already open connection, so it leaves that connection open after
        ' Fill. It is closed explicitly below.
        SQLConn.Open()
        Dim RecComm As New SqlCeCommand(RecQueryString, SQLConn)
        da.SelectCommand = RecComm
        da.Fill(dsBoM)
        da.Dispose()
        RecComm.Dispose()
        SQLConn.Close()

        ' The placeholder is added after Fill so it always sits first, ahead of the Id-ordered
        ' rows.
        Dim row As DataRow = dsBoM.Tables(0).NewRow()
        row("Id") = "0"
        row("BoMNo") = "Select"
        dsBoM.Tables(0).Rows.InsertAt(row, 0)
        BomComboBox.DataSource = dsBoM.Tables(0)
        BomComboBox.ValueMember = "Id"
        BomComboBox.DisplayMember = "BoMNo"
        ' Setting index 0 fires cmbbom_SelectedIndexChanged, which resets the item, quantity and
        ' remarks boxes and empties _componentTable.
        BomComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' A real BoM (index above 0) loads its details by Id. The placeholder resets the form instead.
    ''' </summary>
    Private Sub cmbbom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BomComboBox.SelectedIndexChanged
        ' The keys are cleared first so that a failed or empty lookup cannot leave the previous
        ' BoM's number and Id in place for the save.
        AsmBoMNo = String.Empty
        AsmBoMId = String.Empty
        If BomComboBox.SelectedIndex > 0 Then
            LoadBoMDetails(CStr(BomComboBox.SelectedValue))
        Else
            isReverseBoM = False
            If isReverseBoM = True Then
                ProcessTypeLabel.Text = "This is a one to multiple process!!"
            Else
                ProcessTypeLabel.Text = "This is a multiple to one process!!"
            End If
            ItemNameTextBox.Text = ""
            QtyTextBox.Text = ""
            RemarksTextBox.Text = ""
            _componentTable.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Reads the BoM header on SQLConn and the particulars through a separate connection, then
    ''' builds one table row per particular. Each row starts with Qty equal to the per-unit BoM
    ''' quantity, and with Available and OrgAvailable both set to the item's current stock balance.
    ''' The closing CalculateStock("0") then zeroes Qty and TotalPrice and sets Available back to
    ''' OrgAvailable.
    ''' </summary>
    Private Sub LoadBoMDetails(ByVal ID As String)

        _componentTable.Clear()
        SQLConn.Open()

        Dim BoMNo As String = String.Empty
        Dim RefId As String = String.Empty
        Dim ItemId As String = String.Empty

        Dim IDCheckQuery As String = "Select * from BoMRegister where Id = @Id"
        Dim IDCheckComm As New SqlCeCommand(IDCheckQuery, SQLConn)
        IDCheckComm.Parameters.AddWithValue("Id", ID)
        Dim IDCheckReader As SqlCeDataReader = IDCheckComm.ExecuteReader
        ' When no BoMRegister row matches, the header fields and isReverseBoM keep whatever values
        ' they already held.
        If IDCheckReader.Read Then
            If Not IDCheckReader("BoMNo") Is DBNull.Value Then
                AsmBoMNo = (IDCheckReader("BoMNo")).ToString()
                AsmBoMId = ID
            End If
            If Not IDCheckReader("ItemId") Is DBNull.Value Then
                AsmItemId = (IDCheckReader("ItemId")).ToString()
            End If
            If Not IDCheckReader("ItemName") Is DBNull.Value Then
                ItemNameTextBox.Text = (IDCheckReader("ItemName")).ToString()
            End If
            If Not IDCheckReader("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = (IDCheckReader("Remarks")).ToString()
            End If
            ' A null IsReverseBoM leaves the flag at its previous value. A stored value sets it
            ' explicitly either way.
            If Not IDCheckReader("IsReverseBoM") Is DBNull.Value Then
                If CBool(IDCheckReader("IsReverseBoM")) Then
                    isReverseBoM = True
                Else
                    isReverseBoM = False
                End If
            End If
        End If
        IDCheckReader.Close()

        If isReverseBoM = True Then
            ProcessTypeLabel.Text = "This is a one to multiple process!!"
        Else
            ProcessTypeLabel.Text = "This is a multiple to one process!!"
        End If

        Dim BoMParticularsQuery As String = "SELECT * from BoMParticulars where BoMTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim dtBoMParticulars As New DataTable()

        ' The adapter opens and closes its own connection during Fill, so SQLConn does not need to
        ' be involved in this read.
        Using ParticularConn As New SqlCeConnection(Conn)
            Using ParticularComm As New SqlCeCommand(BoMParticularsQuery, ParticularConn)
                ParticularComm.Parameters.AddWithValue("@Id", ID)
                Using sda As New SqlCeDataAdapter(ParticularComm)
                    sda.Fill(dtBoMParticulars)
                End Using
            End Using
        End Using
        SQLConn.Close()

        Dim i As Integer = 1
        Dim ParticularItemId As String = String.Empty
        Dim ParticularItemName As String = String.Empty
        Dim ParticularItemUoM As String = String.Empty
        Dim ParticularQty As String = String.Empty
        Dim ParticularSalePrice As String = String.Empty
        Dim ParticularTotalPrice As String = String.Empty

        For Each row As DataRow In dtBoMParticulars.Rows
            ParticularItemId = String.Empty
            ParticularItemName = String.Empty
            ParticularItemUoM = String.Empty
            ParticularQty = String.Empty
            ParticularSalePrice = String.Empty
            ParticularTotalPrice = String.Empty

            ParticularItemId = row("ItemId").ToString()
            ParticularItemName = row("ItemName").ToString()
            ParticularItemUoM = row("Unit").ToString()
            ParticularQty = row("Qty").ToString()
            ParticularSalePrice = row("SalePrice").ToString()
            ParticularTotalPrice = row("Amount").ToString()

            ' OrgQty and Qty both receive the BoM quantity. TotalPrice takes the stored Amount,
            ' converted into the Decimal column. The stock balance is fetched twice, once for
            ' Available and once for OrgAvailable, and both are formatted. For example, a stored
            ' Qty of 2 with a balance of 50 gives OrgQty 2, Qty 2, Available 50 and OrgAvailable
            ' 50.
            _componentTable.Rows.Add(i, CInt(ParticularItemId), ParticularItemName, ParticularItemUoM, ParticularQty, ParticularQty, CDec(ParticularSalePrice), ParticularTotalPrice, AppUtilities.FormatAmount(BillingData.GetItemStockBalance(ParticularItemId)), AppUtilities.FormatAmount(BillingData.GetItemStockBalance(ParticularItemId)))
            i = i + 1
        Next

        ComponentGrid.DataSource = _componentTable
        ComponentGrid.ClearSelection()
        ' Compute returns DBNull when the table has no rows, so the sum falls back to "0". IIf
        ' evaluates both branches, which means Compute runs twice.
        AsmTotalAmt = CDec(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")))
        ' The total is formatted with N2 under the en-IN culture, so it uses that culture's digit
        ' grouping.
        BalanceLabel.Text = "Total Cost : " & Defaults.CurrencySymbol & " " & AsmTotalAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ' Clearing the box fires TextChanged only if it held text. The explicit
        ' CalculateStock("0") below therefore guarantees the recalculation runs even when the box
        ' was already empty.
        QtyTextBox.Text = ""
        CalculateStock("0")
    End Sub

    ''' <summary>
    ''' Colours grid column 4 (by position, not by name) red when the row's Available is zero or
    ''' negative, and green otherwise. The row is looked up in DefaultView at the grid's row index,
    ''' so the two orders are assumed to match.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ComponentGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _componentTable.Rows.Count - 1 Then
            If Val(_componentTable.DefaultView(e.RowIndex)("Available").ToString()) <= 0 Then
                ComponentGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            Else
                ComponentGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke recalculates. Intermediate text such as an empty box or a lone "-" is
    ''' treated as quantity 0.
    ''' </summary>
    Private Sub txtqty_TextChanged(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        CalculateStock(Trim(QtyTextBox.Text))
    End Sub

    ''' <summary>
    ''' Scales every component by the assembly quantity. ComponentQty is per-unit OrgQty times Qty,
    ''' and cost is SalePrice times ComponentQty. Available is OrgAvailable minus ComponentQty, or
    ''' plus it for a reverse BoM. Example: per-unit 2, quantity 5, price 10 and stock 50 give Qty
    ''' 10, TotalPrice 100, and Available 40 (60 when reverse). In edit mode the projection is
    ''' instead moved by the change from OrgQty, described below.
    ''' </summary>
    Private Sub CalculateStock(ByVal Qty As String)

        ' Non-numeric, empty and negative input all become "0". For example, "abc" and "-3" both
        ' compute as quantity 0.
        If Val(Qty) <= 0 Then Qty = "0"
        NewQty = CDec(Val(Qty))

        Dim ComponentQty As Decimal = 0D
        Dim ComponentCost As Decimal = 0D
        Dim Availability As Decimal = 0D
        Dim x As Integer = 0

        For Each row As DataRow In _componentTable.Rows
            ComponentQty = 0D
            ComponentCost = 0D
            Availability = 0D

            ComponentQty = CDec(Val(row("OrgQty")) * Val(Qty))
            ComponentCost = CDec(Val(row("SalePrice")) * ComponentQty)
            If isReverseBoM = False Then
                Availability = CDec(Val(row("OrgAvailable")) - ComponentQty)
            Else
                Availability = CDec(Val(row("OrgAvailable")) + ComponentQty)
            End If

            ' In edit mode OrgAvailable is a running baseline that each change in quantity shifts,
            ' rather than a fixed figure. The amount moved is per-unit quantity times the
            ' difference between the new and the previous assembly quantity. Both branches replace
            ' the Availability computed above and write the new value back into OrgAvailable. When
            ' NewQty equals OrgQty neither branch runs.
            If RowId <> String.Empty Then

                ' Lowering the quantity hands stock back. Example: per-unit 2, loaded quantity 5
                ' and baseline 40. Typing 3 gives 2 × 2 = 4, so Available and OrgAvailable become
                ' 44 and OrgQty becomes 3. Typing 0 next gives 2 × 3 = 6, moving the baseline to
                ' 50.
                If NewQty < OrgQty Then
                    Dim ReturnedQty As Decimal = CDec(Val(row("OrgQty")) * Val(OrgQty - NewQty))
                    ' For a reverse BoM the components are produced rather than consumed, so
                    ' reducing the quantity reduces the projected stock instead.
                    If isReverseBoM = True Then ReturnedQty = -ReturnedQty
                    Availability = CDec(Val(row("OrgAvailable")) + ReturnedQty)
                    _componentTable.Rows(x)("OrgAvailable") = AppUtilities.FormatAmount(Availability)
                End If

                ' Raising the quantity takes the extra out of the baseline. Continuing the
                ' example, going from 0 back to 3 gives 2 × 3 = 6, so 50 becomes 44.
                If NewQty > OrgQty Then
                    Dim ExtraQty As Decimal = CDec(Val(row("OrgQty")) * Val(NewQty - OrgQty))
                    If isReverseBoM = True Then ExtraQty = -ExtraQty
                    Availability = CDec(Val(row("OrgAvailable")) - ExtraQty)
                    _componentTable.Rows(x)("OrgAvailable") = AppUtilities.FormatAmount(Availability)
                End If
            End If

            ' Rows are addressed by the counter x, which stays in step with the For Each
            ' enumeration over the same Rows collection.
            _componentTable.Rows(x)("Qty") = AppUtilities.FormatAmount(ComponentQty)
            _componentTable.Rows(x)("TotalPrice") = AppUtilities.FormatAmount(ComponentCost)
            _componentTable.Rows(x)("Available") = AppUtilities.FormatAmount(Availability)
            x = x + 1
        Next

        ' OrgQty must move forward after every call. Otherwise the next edit-mode delta would be
        ' measured from a quantity whose effect is already folded into OrgAvailable, and the
        ' change would be applied twice.
        OrgQty = CDec(Val(Qty))
        ComponentGrid.DataSource = _componentTable
        ComponentGrid.ClearSelection()

        AsmTotalAmt = CDec(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")))
        BalanceLabel.Text = "Total Cost : " & Defaults.CurrencySymbol & " " & AsmTotalAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Posts a status message on the search form only when that form owns this one. After a save
    ''' exactly one of isAdded and isUpdated is true. If the form closes without saving, neither is
    ''' true and nothing is posted.
    ''' </summary>
    Private Sub frmaddassembled_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Owner Is Nothing AndAlso Owner.Name = "frmsearchassembled" Then
            If isUpdated = False And isAdded = True Then
                AssembledSearchForm.ShowStatusMessage("ASM. No. '" & NewNo & "' added successfully!!")
                AssembledSearchForm.RefreshResults()
            End If
            If isUpdated = True And isAdded = False Then
                AssembledSearchForm.ShowStatusMessage("ASM. No. '" & NewNo & "' updated successfully!!")
                AssembledSearchForm.RefreshResults()
            End If
        End If
        isClosed = True
        _componentTable.Dispose()
    End Sub

    ''' <summary>
    ''' Esc closes the form and returns focus to the search form when it is the owner, and PageDown
    ''' moves focus to the grid. Ctrl+S and Ctrl+P go through PerformClick, so the shortcuts take
    ''' the same permission and validation path as the buttons. The modifier test is an exact match,
    ''' so Ctrl+Shift+S does not trigger a save.
    ''' </summary>
    Private Sub frmaddassembled_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not Owner Is Nothing AndAlso Owner.Name = "frmsearchassembled" Then AssembledSearchForm.Focus()
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.PageDown Then
            ComponentGrid.Focus()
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
    End Sub

    ''' <summary>
    ''' Opens the row editor for IndexNo, which the grid's CellClick set just before showing this
    ''' context menu.
    ''' </summary>
    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditParticularMenuItem.Click
        Dim frmEditAssembledParticular As New ParticularEditForm With {._rowIndex = IndexNo}
        frmEditAssembledParticular.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebinds the grid and recomputes the total without rescaling any row. It does not run
    ''' CalculateStock, so it shows the table exactly as it stands.
    ''' </summary>
    Friend Sub DataGridViewReloadData()
        ComponentGrid.DataSource = _componentTable
        ComponentGrid.ClearSelection()
        AsmTotalAmt = CDec(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")))
        BalanceLabel.Text = "Total Cost : " & Defaults.CurrencySymbol & " " & AsmTotalAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Shows the row context menu near the mouse pointer, using a point relative to the form. The
    ''' form's location is subtracted from the screen position, along with small fixed offsets.
    ''' ContextMenuStrip.Show returns immediately, so IndexNo is already set by the time a menu item
    ''' is clicked.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ComponentGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim MenuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim MenuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim p As Point = New Point(MenuX, MenuY)
            RowContextMenu.Show(Me, p)
            IndexNo = ComponentGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' A double-click skips the menu and opens the editor directly for the clicked row.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ComponentGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            IndexNo = e.RowIndex
            Dim frmEditAssembledParticular As New ParticularEditForm With {._rowIndex = IndexNo}
            frmEditAssembledParticular.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Save and Print share one routine. The type string only decides what happens after a
    ''' successful commit: "Save" closes the form, and anything else opens the print preview first.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        SaveOrUpdateAssembledItem("Save")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        SaveOrUpdateAssembledItem("Print")
    End Sub

    ''' <summary>
    ''' Checks edition, plan and user rights, asks for confirmation, and validates the input, then
    ''' writes everything inside one SqlCe transaction. A new record reserves its next tracker id
    ''' and assembled number, inserts the header and reads back its identity. An update rewrites the
    ''' header, deletes its old component lines and flags its old ledger rows deleted. Both then
    ''' insert the component lines and the stock ledger rows. Each failing step rolls back, closes
    ''' the connection, logs the error, shows a message and exits, so nothing is partly saved.
    ''' </summary>
    Private Sub SaveOrUpdateAssembledItem(ByVal type As String)

        ' Admin mode blocks saving altogether and only shows an information message.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If Defaults.ShowIrn = True AndAlso Defaults.ShowExpiry = False Then
            MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' A new record needs the Add right and an existing one the Update right. The optional
        ' confirmation prompt follows the same split.
        If RowId = String.Empty Then
            If UserRights.IsAllowed("assembled_good", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save new assembled item?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        Else
            If UserRights.IsAllowed("assembled_good", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update assembled item?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        End If

        ' VETF is set when no BoM is chosen (the placeholder at index 0) or the quantity is empty
        ' or not above zero by Val. Each error icon is shown or hidden on its own, so only the
        ' fields at fault are marked.
        Dim VETF As Boolean = False
        If BomComboBox.SelectedIndex = 0 OrElse Trim(QtyTextBox.Text) = "" OrElse
            Val(Trim(QtyTextBox.Text)) <= 0 Then
            VETF = True
            If Trim(QtyTextBox.Text) = "" OrElse Val(Trim(QtyTextBox.Text)) <= 0 Then QtyErrorIcon.Visible = True Else QtyErrorIcon.Visible = False
            If BomComboBox.SelectedIndex = 0 Then BomErrorIcon.Visible = True Else BomErrorIcon.Visible = False
        Else
            BomErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
        End If

        If VETF = True Then
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            Dim AssembledItemId As String = String.Empty
            Dim AssembledItemName As String = Trim(ItemNameTextBox.Text)
            Dim AssembledQty As String = Trim(QtyTextBox.Text)
            Dim AssembledRemark As String = Trim(RemarksTextBox.Text)
            Dim AssembledNew2Id As String = String.Empty
            Dim AssembledNewNo As String = String.Empty
            Dim AssembledTrackerId As String = String.Empty

            ' A new record takes the item id from the selected BoM, and an edit keeps the id
            ' stored on the record.
            If RowId = String.Empty Then
                AssembledItemId = AsmItemId
            Else
                AssembledItemId = AsmItemNo
            End If

            'Connection Open
            SQLConn.Open()
            ' Every command below sets both this connection and this transaction. That way the
            ' sequence updates, header, lines and ledger rows commit or roll back together.
            Dim STran As SqlCeTransaction = SQLConn.BeginTransaction()

            ' Only new records reserve identifiers. The tracker is read here but written back to
            ' Trackers only after all inserts succeed, inside the same transaction.
            If RowId = String.Empty Then
                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = ("Select StockTrackId from Trackers")
                    Using Reader As SqlCeDataReader = RecComm.ExecuteReader()
                        If Reader.Read Then
                            If Not Reader("StockTrackId") Is DBNull.Value Then
                                ' The next tracker id is the stored value plus one, or 1 when the
                                ' value is null or no row exists. For example, a stored 41 gives
                                ' 42.
                                AssembledTrackerId = CStr(CInt(Reader("StockTrackId")) + 1)
                            Else
                                AssembledTrackerId = "1"
                            End If
                        Else
                            AssembledTrackerId = "1"
                        End If
                    End Using
                End Using

                ' Passed unchanged to TemplateFormatter, once with the current sequence and format
                ' to build the number, and once to produce the advanced sequence.
                Dim useAcYearPrefix As Boolean = False
                Dim FYDate As Date = Now

                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = ("Select AssembledSeq, AssembledIDFormat from AppSettings")
                    Using Reader As SqlCeDataReader = RecComm.ExecuteReader()
                        If Reader.Read() Then
                            If Not Reader("AssembledSeq") Is DBNull.Value AndAlso Not Reader("AssembledIDFormat") Is DBNull.Value Then
                                ' AssembledNewNo is the number saved on this record.
                                ' AssembledNew2Id is the advanced sequence written back to
                                ' AppSettings just below, so the next new record gets the
                                ' following number.
                                AssembledNewNo = TemplateFormatter.ExpandTemplate(CStr(Reader("AssembledSeq")), CStr(Reader("AssembledIDFormat")), useAcYearPrefix, FYDate)
                                AssembledNew2Id = TemplateFormatter.IncrementCounter(CStr(Reader("AssembledSeq")), useAcYearPrefix, FYDate)
                            Else
                                ' The reader is closed before the rollback. If the rollback itself
                                ' throws, the catch closes the connection, logs the error and
                                ' exits.
                                Reader.Close()
                                Try
                                    STran.Rollback()
                                Catch ex As Exception
                                    If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 1 RB")
                                    MessageBox.Show("Incorrect Assembled Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                MessageBox.Show("Incorrect Assembled Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect assembled settings found!!", "Error", "Ass Save 1")
                                Exit Sub
                            End If
                        Else
                            Reader.Close()
                            Try
                                STran.Rollback()
                            Catch ex As Exception
                                If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 2 RB")
                                MessageBox.Show("Incorrect Assembled Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            MessageBox.Show("Incorrect Assembled Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Assembled Settings Found!!", "Error", "Ass Save 2")
                            Exit Sub
                        End If
                    End Using
                End Using

                Dim UpdateSeqQuery As String = String.Empty
                ' There is no WHERE clause, so the statement sets AssembledSeq on every row of
                ' AppSettings, matching how the read above takes its first row.
                UpdateSeqQuery = "UPDATE AppSettings SET AssembledSeq = @AssembledSeq"

                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = UpdateSeqQuery
                    RecComm.Parameters.AddWithValue("@AssembledSeq", AssembledNew2Id)
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 3")
                        Exit Sub
                    End Try
                End Using
            Else
                ' An edit reuses the stored number and tracker id, so neither sequence advances.
                AssembledNewNo = AsmNo
                AssembledTrackerId = AsmTrackerId
            End If

            Dim AssembledQuery As String = String.Empty
            If RowId = String.Empty Then
                AssembledQuery = AssembledQuery & "INSERT INTO AssembledRegister (TranDate, AssembledNo, BomId, BoMNo, ItemId, ItemName, Status, Amount, Qty, Remarks, StockTrackerId, IsReverseBoM, CreatedBy, CreatedOn) "
                AssembledQuery = AssembledQuery & "VALUES (@TranDate, @AssembledNo, @BoMId, @BoMNo, @ItemId, @ItemName, @Status, @Amount, @Qty, @Remarks, @StockTrackerId, @IsReverseBoM, @CreatedBy, @CreatedOn)"
            Else
                ' The update leaves AssembledNo, StockTrackerId and IsReverseBoM as they were.
                ' Only the BoM, date, item, amount, quantity, remarks and updated-by fields
                ' change.
                AssembledQuery = AssembledQuery & "Update AssembledRegister set BoMId = @BomId, TranDate = @TranDate, BoMNo = @BoMNo, ItemId = @ItemId, ItemName = @ItemName, Status = @Status, Amount = @Amount, Qty = @Qty, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If

            ' Becomes the header's Id. The component lines and ledger rows use it as their TranId,
            ' and the print preview receives it as the record id.
            Dim ProcessId As Integer = 0
            Using RecComm As New SqlCeCommand()
                With RecComm
                    .Transaction = STran
                    .Connection = SQLConn
                    .CommandType = CommandType.Text
                    .CommandText = AssembledQuery
                    .Parameters.AddWithValue("@AssembledNo", AssembledNewNo)
                    .Parameters.AddWithValue("@BoMNo", AsmBoMNo)
                    .Parameters.AddWithValue("@BoMId", AsmBoMId)
                    .Parameters.AddWithValue("@ItemId", AssembledItemId)
                    .Parameters.AddWithValue("@ItemName", AssembledItemName)
                    ' Only the date part of the picker is stored as the transaction date, while
                    ' CreatedOn records the full current time.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Status", "COMPLETED")
                    .Parameters.AddWithValue("@Amount", AsmTotalAmt)
                    .Parameters.AddWithValue("@Qty", AssembledQty)
                    .Parameters.AddWithValue("@Remarks", AssembledRemark)
                    .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                    ' The created-by column receives Defaults.CompanyName.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", RowId)
                    If isReverseBoM = True Then
                        .Parameters.AddWithValue("@IsReverseBoM", True)
                    Else
                        .Parameters.AddWithValue("@IsReverseBoM", False)
                    End If
                End With
                Try
                    RecComm.ExecuteNonQuery()
                    If RowId = String.Empty Then
                        ' The same command and transaction are reused, so @@IDENTITY returns the
                        ' identity generated by the insert that just ran on this connection.
                        RecComm.CommandText = "Select @@IDENTITY"
                        ProcessId = Convert.ToInt32(RecComm.ExecuteScalar())
                    Else
                        ProcessId = CInt(RowId)
                    End If
                Catch ex As Exception
                    Try
                        STran.Rollback()
                    Catch excr As Exception
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 4")
                    Exit Sub
                End Try
            End Using

            ' On edit the component lines are replaced rather than merged: every existing line for
            ' this header is deleted and the current table is inserted below.
            If RowId <> String.Empty Then
                Dim AssembledParticularQuery As String = String.Empty
                AssembledParticularQuery = AssembledParticularQuery & "Delete from AssembledParticulars where TranId = @Id"
                Using RecComm As New SqlCeCommand()
                    With RecComm
                        .Transaction = STran
                        .Connection = SQLConn
                        .CommandType = CommandType.Text
                        .CommandText = AssembledParticularQuery
                        .Parameters.AddWithValue("@Id", RowId)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                STran.Rollback()
                            Catch excr As Exception
                                If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 5 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 5")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            Dim ParticularId As String = String.Empty
            Dim ParticularItemId As String = String.Empty
            Dim ParticularItemName As String = String.Empty
            Dim ParticularItemUoM As String = String.Empty
            Dim ParticularQty As String = String.Empty
            Dim ParticularTotalPrice As String = String.Empty
            Dim ParticularSalePrice As String = String.Empty
            Dim ParticularOrgQty As String = String.Empty

            Dim AssembledParticularQuery2 As String = String.Empty
            AssembledParticularQuery2 = AssembledParticularQuery2 & "INSERT INTO AssembledParticulars (TranId, AssembledNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount, BoMQty) "
            AssembledParticularQuery2 = AssembledParticularQuery2 & "VALUES (@TranId, @AssembledNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Amount, @BoMQty)"

            ' One insert per table row. ItemSerialNo takes the row's serial, Qty the scaled
            ' quantity, and BoMQty the per-unit quantity. LoadDetails reads BoMQty back into
            ' OrgQty, so an edited record can be rescaled.
            For Each row As DataRow In _componentTable.Rows

                ParticularId = row("Id").ToString()
                ParticularItemId = row("ItemId").ToString()
                ParticularItemName = row("ItemName").ToString()
                ParticularItemUoM = row("UoM").ToString()
                ParticularQty = row("Qty").ToString()
                ParticularSalePrice = row("SalePrice").ToString()
                ParticularTotalPrice = row("TotalPrice").ToString()
                ParticularOrgQty = row("OrgQty").ToString()

                ' A fresh command per row keeps each row's parameter set separate from the
                ' previous one.
                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = AssembledParticularQuery2
                    With RecComm
                        .Parameters.AddWithValue("@TranId", ProcessId)
                        .Parameters.AddWithValue("@assembledNo", AssembledNewNo)
                        .Parameters.AddWithValue("@ItemSerialNo", ParticularId)
                        .Parameters.AddWithValue("@ItemId", ParticularItemId)
                        .Parameters.AddWithValue("@ItemName", ParticularItemName)
                        .Parameters.AddWithValue("@Qty", ParticularQty)
                        .Parameters.AddWithValue("@Unit", ParticularItemUoM)
                        .Parameters.AddWithValue("@SalePrice", ParticularSalePrice)
                        .Parameters.AddWithValue("@Amount", ParticularTotalPrice)
                        .Parameters.AddWithValue("@BoMQty", ParticularOrgQty)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 6")
                        Exit Sub
                    End Try
                End Using
            Next

            ' Old ledger rows for this transaction are flagged deleted rather than removed. This
            ' must run before the new ledger inserts below, because those reuse the same tracker
            ' id and would otherwise be flagged as well.
            If RowId <> String.Empty Then
                Dim DeleteQuery As String = String.Empty
                DeleteQuery = DeleteQuery & "UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId"
                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = DeleteQuery
                    With RecComm
                        .Parameters.AddWithValue("@Deleted", True)
                        .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Entry Save 7")
                        Exit Sub
                    End Try
                End Using
            End If

            Dim ItemDescription As String = String.Empty
            ' Every ledger row of the transaction carries the same description built from the
            ' assembled number.
            ItemDescription = String.Format("Assembled Item ({0})", AssembledNewNo)

            ' For a forward BoM the assembled item is written with CrQty equal to the entered
            ' quantity, and each component with DrQty equal to its scaled Qty. The reverse branch
            ' swaps the two columns.
            If isReverseBoM = False Then
                Dim InQuery1 As String = String.Empty
                InQuery1 = InQuery1 & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
                InQuery1 = InQuery1 & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = InQuery1
                    With RecComm
                        .Parameters.AddWithValue("@Type", "PRODUCTION")
                        .Parameters.AddWithValue("@TranId", ProcessId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@ItemId", AssembledItemId)
                        .Parameters.AddWithValue("@Description", ItemDescription)
                        .Parameters.AddWithValue("@CrQty", AssembledQty)
                        .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 8")
                        Exit Sub
                    End Try
                End Using

                Dim InQuery2 As String = String.Empty
                InQuery2 = InQuery2 & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
                InQuery2 = InQuery2 & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

                ' Component quantities come from the table's Qty column, which CalculateStock
                ' filled with formatted strings.
                For Each row As DataRow In _componentTable.Rows
                    ParticularItemId = row("ItemId").ToString()
                    ParticularQty = row("Qty").ToString()
                    Using RecComm As New SqlCeCommand()
                        RecComm.Transaction = STran
                        RecComm.Connection = SQLConn
                        RecComm.CommandType = CommandType.Text
                        RecComm.CommandText = InQuery2
                        With RecComm
                            .Parameters.AddWithValue("@Type", "PRODUCTION")
                            .Parameters.AddWithValue("@TranId", ProcessId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@ItemId", ParticularItemId)
                            .Parameters.AddWithValue("@Description", ItemDescription)
                            .Parameters.AddWithValue("@DrQty", ParticularQty)
                            .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            RecComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                STran.Rollback()
                            Catch excr As Exception
                                If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 9")
                            Exit Sub
                        End Try
                    End Using
                Next
            Else
                ' Reverse BoM: the assembled item is written with DrQty, and each component below
                ' with CrQty.
                Dim InQuery1 As String = String.Empty
                InQuery1 = InQuery1 & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
                InQuery1 = InQuery1 & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = InQuery1
                    With RecComm
                        .Parameters.AddWithValue("@Type", "PRODUCTION")
                        .Parameters.AddWithValue("@TranId", ProcessId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@ItemId", AssembledItemId)
                        .Parameters.AddWithValue("@Description", ItemDescription)
                        .Parameters.AddWithValue("@DrQty", AssembledQty)
                        .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 8")
                        Exit Sub
                    End Try
                End Using

                Dim InQuery2 As String = String.Empty
                InQuery2 = InQuery2 & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
                InQuery2 = InQuery2 & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

                For Each row As DataRow In _componentTable.Rows
                    ParticularItemId = row("ItemId").ToString()
                    ParticularQty = row("Qty").ToString()
                    Using RecComm As New SqlCeCommand()
                        RecComm.Transaction = STran
                        RecComm.Connection = SQLConn
                        RecComm.CommandType = CommandType.Text
                        RecComm.CommandText = InQuery2
                        With RecComm
                            .Parameters.AddWithValue("@Type", "PRODUCTION")
                            .Parameters.AddWithValue("@TranId", ProcessId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@ItemId", ParticularItemId)
                            .Parameters.AddWithValue("@Description", ItemDescription)
                            .Parameters.AddWithValue("@CrQty", ParticularQty)
                            .Parameters.AddWithValue("@StockTrackerId", AssembledTrackerId)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            RecComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                STran.Rollback()
                            Catch excr As Exception
                                If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                                DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 9")
                            Exit Sub
                        End Try
                    End Using
                Next
            End If

            ' Only new records advance the stored tracker, to the id reserved at the start of the
            ' transaction.
            If RowId = String.Empty Then
                Dim TrackerQuery As String = String.Empty
                TrackerQuery = TrackerQuery & "Update Trackers SET StockTrackId = @StockTrackId"
                Using RecComm As New SqlCeCommand()
                    RecComm.Transaction = STran
                    RecComm.Connection = SQLConn
                    RecComm.CommandType = CommandType.Text
                    RecComm.CommandText = TrackerQuery
                    RecComm.Parameters.AddWithValue("@StockTrackId", AssembledTrackerId)
                    Try
                        RecComm.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            STran.Rollback()
                        Catch excr As Exception
                            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                            DatabaseLogging.LogEvent(excr.ToString().Substring(0, 250), "Error", "Ass Save 10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Ass Save 10")
                        Exit Sub
                    End Try
                End Using
            End If

            ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
            ' database file before returning.
            STran.Commit(CommitMode.Immediate)

            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()

            ' NewNo and the matching flag feed the Closing handler's status message on the search
            ' form.
            If RowId = String.Empty Then
                NewNo = AssembledNewNo
                isAdded = True
                DatabaseLogging.LogEvent(String.Format("ASM No.'{0}' saved successfully", AssembledNewNo), "User", "Ass Save")
            Else
                NewNo = AssembledNewNo
                isUpdated = True
                DatabaseLogging.LogEvent(String.Format("ASM No.'{0}' updated successfully", AssembledNewNo), "User", "Ass Save")
            End If

            If type = "Save" Then
                Me.Close()
            Else
                ' The preview receives the new or updated header Id and is given the owning search
                ' form or dashboard as its owner. It opens only when it is not already visible and
                ' the owner is one of those two forms. Either way this form then closes.
                Me.Cursor = Cursors.WaitCursor
                If Not Owner Is Nothing Then
                    PrintPreviewForm._recordId = CStr(ProcessId)
                    PrintPreviewForm._documentType = "Assembled Item"
                    If PrintPreviewForm.Visible = False Then
                        If Owner.Name = "frmsearchassembled" Then
                            PrintPreviewForm.Show(AssembledSearchForm)
                        End If
                        If Owner.Name = "frmdashboard" Then
                            PrintPreviewForm.Show(DashboardForm)
                        End If
                    End If
                End If
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads an existing record for editing. The header fills the boxes and module fields, and the
    ''' saved component lines fill _componentTable with their per-unit quantity, scaled quantity,
    ''' price and amount. Available and OrgAvailable both start at the current stock balance, and
    ''' later quantity edits shift them by difference in CalculateStock.
    ''' </summary>
    Private Sub LoadDetails(ByVal ID As String)

        ' An empty Id closes the form straight away with an error message.
        If ID = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        SQLConn.Open()

        Dim AssembledNo As String = String.Empty
        Dim BoMNo As String = String.Empty
        Dim BoMId As String = String.Empty

        Dim IDCheckQuery As String = "Select * from AssembledRegister where Id = @Id"
        Dim IDCheckComm As New SqlCeCommand(IDCheckQuery, SQLConn)
        IDCheckComm.Parameters.AddWithValue("Id", ID)
        Dim IDCheckReader As SqlCeDataReader = IDCheckComm.ExecuteReader
        If IDCheckReader.Read Then
            If Not IDCheckReader("AssembledNo") Is DBNull.Value Then
                AsmNo = (IDCheckReader("AssembledNo")).ToString()
            End If
            If Not IDCheckReader("BoMId") Is DBNull.Value Then
                AsmBoMId = (IDCheckReader("BoMId")).ToString()
                ' The handler is detached while the combo is set. Otherwise it would call
                ' LoadBoMDetails and replace the saved lines with the BoM's current particulars
                ' and a blank quantity.
                RemoveHandler BomComboBox.SelectedIndexChanged, AddressOf cmbbom_SelectedIndexChanged
                BomComboBox.SelectedValue = AsmBoMId
                AddHandler BomComboBox.SelectedIndexChanged, AddressOf cmbbom_SelectedIndexChanged
                ' The BoM cannot be changed on an existing record.
                BomComboBox.Enabled = False
            End If
            If Not IDCheckReader("BoMNo") Is DBNull.Value Then
                AsmBoMNo = (IDCheckReader("BoMNo")).ToString()
            End If
            If Not IDCheckReader("ItemId") Is DBNull.Value Then
                AsmItemNo = (IDCheckReader("ItemId")).ToString()
                ItemNameTextBox.Text = (IDCheckReader("ItemName")).ToString()
            End If
            If Not IDCheckReader("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = (IDCheckReader("Remarks")).ToString()
            End If
            If Not IDCheckReader("Qty") Is DBNull.Value Then
                ' Setting the text fires TextChanged and runs CalculateStock while _componentTable
                ' is still empty, and that call already sets OrgQty. The next line sets it again
                ' explicitly from the stored quantity.
                QtyTextBox.Text = (IDCheckReader("Qty")).ToString()
                OrgQty = CDec(Val(QtyTextBox.Text))
            End If
            If Not IDCheckReader("TranDate") Is DBNull.Value Then
                DatePicker.Value = CDate(IDCheckReader("TranDate"))
            End If
            If Not IDCheckReader("StockTrackerId") Is DBNull.Value Then
                AsmTrackerId = (IDCheckReader("StockTrackerId")).ToString()
            End If
            If Not IDCheckReader("IsReverseBoM") Is DBNull.Value Then
                If CBool(IDCheckReader("IsReverseBoM")) Then
                    isReverseBoM = True
                Else
                    isReverseBoM = False
                End If
            End If
            Me.Text = ItemNameTextBox.Text & " (Assembled No.: " & AsmNo & ") - Assembled Item Details"
        End If
        IDCheckReader.Close()

        If isReverseBoM = True Then
            ProcessTypeLabel.Text = "This is a one to multiple process!!"
        Else
            ProcessTypeLabel.Text = "This is a multiple to one process!!"
        End If

        Dim BoMParticularsQuery As String = "SELECT * from AssembledParticulars where TranId = @Id and Deleted = 0 Order By Id ASC"

        Dim dtBoMParticulars As New DataTable()

        Using ParticularConn As New SqlCeConnection(Conn)
            Using ParticularComm As New SqlCeCommand(BoMParticularsQuery, ParticularConn)
                ParticularComm.Parameters.AddWithValue("@Id", ID)
                Using sda As New SqlCeDataAdapter(ParticularComm)
                    sda.Fill(dtBoMParticulars)
                End Using
            End Using
        End Using
        SQLConn.Close()

        Dim i As Integer = 1
        Dim ParticularItemId As String = String.Empty
        Dim ParticularItemName As String = String.Empty
        Dim ParticularItemUoM As String = String.Empty
        Dim ParticularQty As String = String.Empty
        Dim ParticularSalePrice As String = String.Empty
        Dim ParticularTotalPrice As String = String.Empty
        Dim ParticularOrgQty As String = String.Empty

        For Each row As DataRow In dtBoMParticulars.Rows
            ParticularItemId = String.Empty
            ParticularItemName = String.Empty
            ParticularItemUoM = String.Empty
            ParticularQty = String.Empty
            ParticularSalePrice = String.Empty
            ParticularTotalPrice = String.Empty
            ParticularOrgQty = String.Empty

            ParticularItemId = row("ItemId").ToString()
            ParticularItemName = row("ItemName").ToString()
            ParticularItemUoM = row("Unit").ToString()
            ParticularQty = row("Qty").ToString()
            ParticularSalePrice = row("SalePrice").ToString()
            ParticularTotalPrice = row("Amount").ToString()
            ParticularOrgQty = row("BoMQty").ToString()

            ' OrgQty takes the stored BoMQty and Qty the saved scaled quantity. Unlike
            ' LoadBoMDetails, the stock balances here are stored without FormatAmount.
            _componentTable.Rows.Add(i, CInt(ParticularItemId), ParticularItemName, ParticularItemUoM, ParticularOrgQty,
                                   ParticularQty, CDec(ParticularSalePrice), CDec(ParticularTotalPrice), BillingData.GetItemStockBalance(row("ItemId").ToString()), BillingData.GetItemStockBalance(row("ItemId").ToString()))
            i = i + 1
        Next

        ComponentGrid.DataSource = _componentTable
        ComponentGrid.ClearSelection()
        AsmTotalAmt = CDec(IIf(IsDBNull(_componentTable.Compute("SUM(TotalPrice)", "")), "0", _componentTable.Compute("SUM(TotalPrice)", "")))
        BalanceLabel.Text = "Total Cost : " & Defaults.CurrencySymbol & " " & AsmTotalAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are marked handled, so they never reach the date picker's own key
    ''' handling.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse
            e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

End Class
