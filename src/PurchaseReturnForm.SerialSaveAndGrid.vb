' Handles the purchase return form's item grid events, the product and supplier name checks, and
' the serials tab, where serial, part, batch or barcode numbers are recorded against a saved
' return. Serial rows live in StockSerials, keyed by AccountType "PURCHASE RETURN" and the return
' id held in _returnId. SaveSerial inserts a row and DeleteSerial marks one deleted, each inside a
' transaction on the shared sqlconn, and both then reload the grid through LoadSerialGrid and set
' IsEditing. Clicking a serial row, or pressing Delete on it, stores that row's id, serial and
' product name in fields that the edit and delete handlers read later, so a row must be picked
' before those menu items act on it. Defaults.ShowUnitColumn switches the tab between a wider
' layout with a quantity box and extra grid columns and a narrower layout without them.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseReturnForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Id of the return bill being worked on. It stays Nothing or empty until the bill is saved,
    ''' and it is the AccountId of every serial row this form writes or lists.
    ''' </summary>
    Dim _returnId As String
    ''' <summary>
    ''' Id of the serial row last picked in the grid, which DeleteSerial uses as the key of its
    ''' update. It is Friend, so code elsewhere in the assembly can read it too.
    ''' </summary>
    Friend SelectedSerialId As String
    ''' <summary>
    ''' This field and the next hold the serial number and product name of the picked row, and are
    ''' read only when DeleteSerial builds its confirmation and success messages.
    ''' </summary>
    Dim _selectedSerialNo As String
    Dim _selectedProductName As String

    ''' <summary>
    ''' Opens the row menu beside the cursor when a data row is clicked. Header clicks arrive with
    ''' row index -1 and are ignored.
    ''' </summary>
    Private Sub OnSerialRowMenuCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellClick

        If e.RowIndex >= 0 Then

            ' The screen cursor position is made relative to the form's top-left corner and
            ' shifted by fixed amounts, because Show(Me, loc) takes a point in the form's own
            ' coordinates.
            Dim mx As Integer = MousePosition.X - Me.Location.X - 5
            Dim my As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim loc As New Point(mx, my)

            RowContextMenu.Show(Me, loc)
            ' The row index comes from the current cell, which the click has already moved to this
            ' row.
            SelectedRowIndex = Me.ItemsGrid.CurrentCell.RowIndex
        End If

    End Sub
    ''' <summary>
    ''' A double-click opens the item editor modally after an Update rights check. SelectedRowIndex
    ''' is set before ShowDialog, so it holds this row for as long as the dialog is open.
    ''' </summary>
    Private Sub OpenRowEditor(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick

        If UserRights.IsAllowed("purchase_return", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If e.RowIndex >= 0 Then
            SelectedRowIndex = e.RowIndex
            Dim vn As New PurchaseReturnEditForm
            vn.ShowDialog()
        End If
    End Sub

#Region "BarCode Scanner Modules"
    ''' <summary>
    ''' Runs when focus leaves the product box and is skipped while IsClosed is True. The text is
    ''' trimmed and title-cased first, and the existence check uses that form. A known name loads
    ''' the product. An unknown name is cleared and focus returns to the box, so the user cannot
    ''' move on with a product that is not in the database.
    ''' </summary>
    Private Sub ValidateItemName(sender As Object, e As System.EventArgs) Handles ProductComboBox.Leave
        If IsClosed = False Then
            If Trim(ProductComboBox.Text) <> "" Then
                ProductComboBox.Text = AppUtilities.ToTitleCase(Trim(ProductComboBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ProductComboBox.Text)) Then
                    LoadProductByName(Trim(ProductComboBox.Text))
                Else
                    MessageBox.Show(String.Format("Oops!! You entered a new item name '{0}' which does not exist in database.", Trim(ProductComboBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ProductComboBox.Text = ""
                    ProductComboBox.Focus()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each new product choice clears quantity, price, total, cess and discount, so values from the
    ''' previous product are never carried over before the new product's details load.
    ''' </summary>
    Private Sub OnItemSelectionChanged(sender As System.Object, e As System.EventArgs) Handles ProductComboBox.SelectedIndexChanged
        If Me.ProductComboBox.Text <> "" Then
            Me.QuantityBox.Text = ""
            Me.PurchasePriceBox.Text = ""
            Me.TotalPriceBox.Text = ""
            Me.CessCombo.Text = ""
            Me.ProductDiscountBox.Text = ""
            ' A SelectedIndex of -1 means the typed text matched no list entry, so there is no
            ' SelectedValue to look up and the fields simply stay cleared.
            If Me.ProductComboBox.SelectedIndex <> -1 Then
                LoadProductByIdDetails(Me.ProductComboBox.SelectedValue.ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the form is first shown, focus goes to the date picker and _isItemFocusPending is
    ''' raised.
    ''' </summary>
    Private Sub FocusDateOnShown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.DatePicker.Focus()
        _isItemFocusPending = True
    End Sub
    ''' <summary>
    ''' Works the same way as ValidateItemName, but for the supplier box: a known name loads that
    ''' supplier's tax state, and an unknown one is cleared with focus sent back to the box.
    ''' </summary>
    Private Sub ValidateSupplierName(sender As System.Object, e As System.EventArgs) Handles VendorComboBox.Leave

        If IsClosed = False Then
            If Trim(VendorComboBox.Text) <> "" Then
                VendorComboBox.Text = AppUtilities.ToTitleCase(Trim(VendorComboBox.Text))
                If DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text)) Then
                    LoadSupplierTaxState(Trim(VendorComboBox.Text))
                Else
                    MessageBox.Show(String.Format("Oops!! You entered a new supplier name '{0}' which does not exist in database.", Trim(VendorComboBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    VendorComboBox.Text = ""
                    VendorComboBox.Focus()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Both lists are loaded before the saved-bill check, so they run even for an unsaved bill. In
    ''' that case they match only rows whose id is empty, and then the user is sent back to the
    ''' first tab.
    ''' </summary>
    Private Sub OnSerialsTabEnter(sender As System.Object, e As System.EventArgs) Handles SerialsTab.Enter
        LoadProducts2()
        LoadSerialGrid()
        SerialProductComboBox.Focus()
        ArrangeControls()
        ' In Visual Basic, comparing a Nothing string with String.Empty using = gives True, so
        ' this also catches a bill that was never saved.
        If _returnId = String.Empty Then
            MessageBox.Show("Oops!! You need to first save return bill before adding " & SerialsTab.Text.ToLower & ".", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MainTabs.SelectTab("TabPage1")
        End If
    End Sub
#End Region
    'purchase return/credit note
    Private Sub ArrangeControls()
        ' Picks one of two fixed layouts. Without the unit column, the product and serial controls
        ' move left and the quantity controls are hidden. With it, they shift right to make room
        ' and the quantity controls are shown.
        If Defaults.ShowUnitColumn = False Then

            TwentiethCaptionLabel.Location = New System.Drawing.Point(102, 36)
            SerialProductComboBox.Location = New System.Drawing.Point(179, 33)
            SerialProductErrorIcon.Location = New System.Drawing.Point(429, 32)
            SeventeenthCaptionLabel.Location = New System.Drawing.Point(488, 36)
            SerialBarcodeLabel.Location = New System.Drawing.Point(570, 33)
            SerialNoBox.Location = New System.Drawing.Point(598, 33)
            SerialNoErrorIcon.Location = New System.Drawing.Point(820, 32)
            ExpiryDateLabel.Location = New System.Drawing.Point(567, 14)

            SerialQtyHintLabel.Visible = False
            SerialQtyLabel.Visible = False
            SerialQtyBox.Visible = False
            ErrorSerialQtyIcon.Visible = False

        Else

            TwentiethCaptionLabel.Location = New System.Drawing.Point(17, 36)
            SerialProductComboBox.Location = New System.Drawing.Point(92, 33)
            SerialProductErrorIcon.Location = New System.Drawing.Point(340, 32)
            SeventeenthCaptionLabel.Location = New System.Drawing.Point(586, 36)
            SerialBarcodeLabel.Location = New System.Drawing.Point(666, 33)
            SerialNoBox.Location = New System.Drawing.Point(694, 33)
            SerialNoErrorIcon.Location = New System.Drawing.Point(914, 32)
            ExpiryDateLabel.Location = New System.Drawing.Point(663, 14)

            SerialQtyHintLabel.Visible = True
            SerialQtyLabel.Visible = True
            SerialQtyBox.Visible = True


        End If

    End Sub
    ''' <summary>
    ''' Fills the serial tab's product combo with only the products already on this return's
    ''' undeleted lines, newest line first, so a serial can only be attached to a product being
    ''' returned.
    ''' </summary>
    Private Sub LoadProducts2()

        Dim sdapd As New SqlCeDataAdapter
        Dim cmdpd As SqlCeCommand
        Dim SQL As String = Nothing
        Dim ds As New DataSet

        SQL = "SELECT PP.ProductId, PM.ProductName FROM PurchaseReturnParticulars PP, ProductMaster PM WHERE PP.ProductId = PM.Id and PP.ReturnTranId = @ReturnTranId and PP.Deleted = 0 ORDER BY PP.Id desc"

        sqlconn.Open()
        cmdpd = New SqlCeCommand(SQL, sqlconn)
        ' A Nothing id is sent as an empty string so the parameter always has a value.
        cmdpd.Parameters.AddWithValue("@ReturnTranId", If(_returnId, String.Empty))
        sdapd.SelectCommand = cmdpd
        sdapd.Fill(ds)
        sdapd.Dispose()
        cmdpd.Dispose()
        sqlconn.Close()

        ' A "Select" placeholder with ProductId "0" is put at index 0. SaveSerial treats index 0
        ' as "no product chosen", and the reset button returns the combo to it.
        Dim dRowBVa As DataRow = ds.Tables(0).NewRow()
        dRowBVa("ProductId") = "0"
        dRowBVa("ProductName") = "Select"
        ds.Tables(0).Rows.InsertAt(dRowBVa, 0)

        SerialProductComboBox.DataSource = ds.Tables(0)
        SerialProductComboBox.ValueMember = "ProductId"
        SerialProductComboBox.DisplayMember = "ProductName"
        SerialProductComboBox.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Validates the entry, checks that the serial is available, asks for confirmation, then
    ''' inserts one StockSerials row for this return inside a transaction and reloads the grid.
    ''' </summary>
    Private Sub SaveSerial(sender As System.Object, e As System.EventArgs) Handles SerialSaveButton.Click
        If UserRights.IsAllowed("purchase_return", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        'Validation
        If Defaults.ShowUnitColumn = False Then
            ' Each required field gets its own error icon turned on or off, so all missing fields
            ' are flagged in one pass, not just the first one found.
            If SerialProductComboBox.SelectedIndex = 0 OrElse Trim(SerialNoBox.Text) = "" Then
                If SerialProductComboBox.SelectedIndex = 0 Then
                    SerialProductErrorIcon.Visible = True
                Else
                    SerialProductErrorIcon.Visible = False
                End If

                If Trim(SerialNoBox.Text) = "" Then
                    SerialNoErrorIcon.Visible = True
                Else
                    SerialNoErrorIcon.Visible = False
                End If

                ' The warning box appears only when ConfirmActions is on. Otherwise the icons are
                ' the only signal, and the save still stops.
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                SerialProductErrorIcon.Visible = False
                SerialNoErrorIcon.Visible = False

            End If


        Else
            ' In unit mode the quantity is also required. Val reads the leading number, so "abc"
            ' and "" give 0 and fail the check, "2.5" passes, and "-1" fails.
            If SerialProductComboBox.SelectedIndex = 0 OrElse Trim(SerialNoBox.Text) = "" OrElse Val(SerialQtyBox.Text) <= 0 Then
                If SerialProductComboBox.SelectedIndex = 0 Then
                    SerialProductErrorIcon.Visible = True
                Else
                    SerialProductErrorIcon.Visible = False
                End If

                If Trim(SerialNoBox.Text) = "" Then
                    SerialNoErrorIcon.Visible = True
                Else
                    SerialNoErrorIcon.Visible = False
                End If

                If Val(SerialQtyBox.Text) <= 0 Then
                    ErrorSerialQtyIcon.Visible = True
                Else
                    ErrorSerialQtyIcon.Visible = False
                End If

                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                SerialProductErrorIcon.Visible = False
                SerialNoErrorIcon.Visible = False
                ErrorSerialQtyIcon.Visible = False

            End If

        End If

        ' The product id comes from the bound ProductId column, and the name comes from the
        ' selected DataRowView.
        Dim cityRB As String = SerialProductComboBox.SelectedValue.ToString
        Dim nameRB As String = CStr(CType(SerialProductComboBox.SelectedItem, DataRowView)("ProductName"))
        ' Serials are stored trimmed and upper-cased, so " ab12 " becomes "AB12". This matches
        ' UppercaseSerialText on the box.
        Dim serialRB As String = Trim(SerialNoBox.Text).ToUpper
        ' _lastBillNo carries the quantity text into the insert below. In the layout without units
        ' the quantity box is hidden, its text is normally empty, and Qty is then saved as null.
        _lastBillNo = Trim(SerialQtyBox.Text)
        ' The availability check runs only in the layout without units. In unit mode, saving goes
        ' ahead without it.
        If Defaults.ShowUnitColumn = False Then
            If DatabaseChecks.IsSerialAvailable(cityRB, serialRB, "PURCHASE RETURN") = False Then
                MessageBox.Show("Oops!! Number either already exist in Purchase Return or never entered in purchase stock.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim msgRB As String = String.Empty


        ' The confirmation wording follows the configured serial label. Any unlisted label falls
        ' back to "Serial No.".
        Select Case Defaults.SerialLabel
            Case "Part No"
                msgRB = String.Format("Are you sure to save Part No. '{0}' of '{1}'?", serialRB, nameRB)
            Case "Barcode"
                msgRB = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", serialRB, nameRB)
            Case "Batch No"
                msgRB = String.Format("Are you sure to save Batch No. '{0}' of '{1}'?", serialRB, nameRB)

            Case Else
                msgRB = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", serialRB, nameRB)

        End Select
        ' Answering No returns focus to the product combo and saves nothing. When ConfirmActions
        ' is off, the save goes ahead without asking.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show(msgRB, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                SerialProductComboBox.Focus()
                Exit Sub
            End If
        End If

        ' This uses the shared sqlconn, which must be closed when the method ends so the next
        ' Open does not fail.
        sqlconn.Open()

        ' The insert runs in a transaction on sqlconn so it can be rolled back if it fails.
        Dim serialTransaction As SqlCeTransaction
        serialTransaction = sqlconn.BeginTransaction

        Dim sqlbi As String
        sqlbi = String.Empty

        sqlbi += "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, ExpiryDate, Qty, CreatedBy, CreatedOn)"
        sqlbi += " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @ExpiryDate, @Qty, @CreatedBy, @CreatedOn)"

        Using cmdbi As New SqlCeCommand
            With cmdbi
                .Transaction = serialTransaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sqlbi
                .Parameters.AddWithValue("@AccountType", "PURCHASE RETURN")
                .Parameters.AddWithValue("@AccountId", _returnId)
                .Parameters.AddWithValue("@ProductId", cityRB)
                .Parameters.AddWithValue("@SerialNo", serialRB)
                ' An empty _expiryDate stores null. Any other value is converted with CDate, which
                ' uses the current culture's date format.
                If _expiryDate = String.Empty Then
                    .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                Else
                    .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(_expiryDate)
                End If
                If _lastBillNo = String.Empty Then
                    .Parameters.AddWithValue("@Qty", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@Qty", _lastBillNo)
                End If

                .Parameters.AddWithValue("@StockTrackerId", StockTrackerId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            ' On failure the transaction is rolled back, the connection is closed, and the error
            ' is logged before the method exits without touching the grid or the inputs.
            Try
                cmdbi.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    serialTransaction.Rollback()
                Catch exr As Exception
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Purchase R Serial Save RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase R Serial Save")

                Exit Sub
            End Try
        End Using


        ' Immediate commit mode flushes the change to the database file before Commit returns.
        serialTransaction.Commit(CommitMode.Immediate)

        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        ' The grid is reloaded only after sqlconn is closed. LoadSerialGrid uses its own
        ' connection, and IsEditing marks the return as changed.
        LoadSerialGrid()
        IsEditing = True

        ' Every branch formats the same text, so the serial label setting does not change the
        ' success message.
        Select Case Defaults.SerialLabel
            Case "Part No"
                msgRB = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", nameRB, serialRB)
            Case "Barcode"
                msgRB = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", nameRB, serialRB)
            Case "Batch No"
                msgRB = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", nameRB, serialRB)
            Case Else
                msgRB = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", nameRB, serialRB)

        End Select
        MessageBox.Show(msgRB, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(msgRB, "User", "Purchase R Serial Save")
        ' Only the serial and quantity are cleared. The product stays selected, so the next serial
        ' goes to the same product unless it is changed.
        SerialNoBox.Text = ""
        SerialQtyBox.Text = ""
        SerialNoBox.Focus()

    End Sub
    ''' <summary>
    ''' Loads this return's undeleted serial rows, newest first, into SerialsGrid. It adds the
    ''' expiry and quantity columns once when unit mode is on, and swaps the grid for a "no records"
    ''' image when there are no rows.
    ''' </summary>
    Public Sub LoadSerialGrid()


        ' This uses a fresh connection rather than sqlconn, so it can run while the shared one
        ' is closed. Elsewhere cells 1, 2 and 3 are read as serial no, product name and id, so the
        ' select order must match the grid's bound columns after cell 0.
        Dim SQL As String = "SELECT SS.SerialNo, PM.ProductName, SS.Id from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        ' Unit mode also selects ExpiryDate and Qty, which feed the two extra columns added below.
        If Defaults.ShowUnitColumn = True Then
            SQL = "SELECT SS.SerialNo, PM.ProductName, SS.Id, SS.ExpiryDate, SS.Qty from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If

        Dim dt As New DataTable

        Using cn As New SqlCeConnection(constring)
            Using cmd As New SqlCeCommand(SQL, cn)
                With cmd
                    .Parameters.AddWithValue("AccountId", _returnId)
                    .Parameters.AddWithValue("AccountType", "PURCHASE RETURN")
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using
        ' _areColumnsAdded makes sure the extra columns are added only on the first load for the
        ' life of the form, not on every reload.
        If _areColumnsAdded = False Then
            If Defaults.ShowUnitColumn = True Then
                SerialsGrid.ScrollBars = ScrollBars.Both
                If Me.SerialsGrid.Columns.Contains("Expiry Date") = False Then
                    Dim cdte As New DataGridViewTextBoxColumn
                    cdte.DataPropertyName = "ExpiryDate"
                    cdte.HeaderText = "Expriy Date"
                    cdte.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    cdte.Width = 125
                    cdte.Name = "colexpirydate"
                    ' Shows the expiry date as a two-digit day, an abbreviated month name and a
                    ' four-digit year.
                    cdte.DefaultCellStyle.Format = "dd-MMM-yyyy"
                    Me.SerialsGrid.Columns.Add(cdte)
                End If

                If Me.SerialsGrid.Columns.Contains("Quantity") = False Then
                    Dim cqty As New DataGridViewTextBoxColumn
                    cqty.DataPropertyName = "Qty"
                    cqty.HeaderText = "Quantity"
                    cqty.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    cqty.Width = 125
                    cqty.Name = "colexpiryqty"
                    Me.SerialsGrid.Columns.Add(cqty)
                End If
            End If

            _areColumnsAdded = True
        End If


        ' With zero rows the grid is hidden and the image is shown. Any rows reverse this.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            SerialsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            SerialsGrid.Visible = True
        End If

        SerialsGrid.RowTemplate.Height = 35
        SerialsGrid.DataSource = dt
        SerialsGrid.ClearSelection()
        ' Column 3 holds the row id. It is hidden from view but is still read by the click,
        ' double-click and key handlers.
        Me.SerialsGrid.Columns(3).Visible = False
    End Sub
    ''' <summary>
    ''' Clears the highlight that binding puts on the first row, so no row looks selected after a
    ''' load.
    ''' </summary>
    Private Sub OnGridBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles SerialsGrid.DataBindingComplete
        SerialsGrid.ClearSelection()
    End Sub
    Private Sub NumberRows(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles SerialsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            ' Cell 0 is rewritten at paint time with a 1-based row number when it differs, so row index 0 shows
            ' 1. This stays correct after reloads and sorting.
            If Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then SerialsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Puts the product combo back on the "Select" placeholder and empties the serial box. The
    ''' quantity box is left as it is.
    ''' </summary>
    Private Sub ResetItemSelection(sender As System.Object, e As System.EventArgs) Handles SerialResetButton.Click
        SerialProductComboBox.SelectedIndex = 0
        SerialNoBox.Text = ""
    End Sub

    ''' <summary>
    ''' The document type and this return's id are placed on DashboardForm before ReminderForm opens
    ''' modally.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As System.Object, e As System.EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN"
        My.Forms.DashboardForm.DocumentNumber = _returnId
        Dim vn As New ReminderForm
        vn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the serial row menu at the cursor and records the clicked row's id, serial and product
    ''' name for the edit and delete menu items.
    ''' </summary>
    Private Sub OnSerialGridMenuCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SerialsGrid.CellClick

        If e.RowIndex >= 0 Then
            Dim mx As Integer = MousePosition.X - Me.Location.X - 5
            Dim my As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim loc As New Point(mx, my)

            GridContextMenu.Show(Me, loc)
            ' The cells are read by fixed index: 3 is the id, 1 is the serial and 2 is the product
            ' name. Column 0 is the row number painted by NumberRows.
            SelectedSerialId = Me.SerialsGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            _selectedSerialNo = Me.SerialsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            _selectedProductName = Me.SerialsGrid.Rows(e.RowIndex).Cells(2).Value.ToString
        End If


    End Sub

    ''' <summary>
    ''' After an Update rights check, sets the document type and number on DashboardForm and the
    ''' picked serial id, then opens the serial editor modally. Rights and dashboard values are set
    ''' even when a header is double-clicked, but the editor opens only for a data row.
    ''' </summary>
    Private Sub EditSerialRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SerialsGrid.CellDoubleClick

        If UserRights.IsAllowed("purchase_return", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN"
        My.Forms.DashboardForm.DocumentNumber = _returnId
        If e.RowIndex >= 0 Then
            SelectedSerialId = Me.SerialsGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            Dim vn As New PurchaseReturnSerialEditForm
            vn.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Enter opens the serial editor for the current row, just as a double-click does.
    ''' </summary>
    Private Sub HandleGridKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then


            If UserRights.IsAllowed("purchase_return", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN"
            My.Forms.DashboardForm.DocumentNumber = _returnId

            SelectedSerialId = Me.SerialsGrid.Rows(Me.SerialsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString


            Dim vn As New PurchaseReturnSerialEditForm
            vn.ShowDialog()
            e.Handled = True
        End If

        ' Delete fills the same three selection fields as a click, then triggers the delete menu
        ' item. The rights check, confirmation and passcode in DeleteSerial therefore all still
        ' apply.
        If e.KeyCode = Keys.Delete Then

            If Me.SerialsGrid.CurrentCell.RowIndex >= 0 Then
                SelectedSerialId = Me.SerialsGrid.Rows(Me.SerialsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
                _selectedSerialNo = Me.SerialsGrid.Rows(Me.SerialsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
                _selectedProductName = Me.SerialsGrid.Rows(Me.SerialsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                DeleteSerialMenuItem.PerformClick()

            End If

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the serial editor for whatever row the last grid click or key press stored in
    ''' SelectedSerialId.
    ''' </summary>
    Private Sub EditSerial(sender As System.Object, e As System.EventArgs) Handles EditSerialMenuItem.Click
        If UserRights.IsAllowed("purchase_return", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN"
        My.Forms.DashboardForm.DocumentNumber = _returnId

        Dim vn As New PurchaseReturnSerialEditForm
        vn.ShowDialog()


    End Sub

    ''' <summary>
    ''' Soft-deletes the picked serial row. After a rights check, a confirmation and an optional
    ''' passcode, it sets Deleted on the row with SelectedSerialId and reloads the grid, where the
    ''' Deleted = 0 filter drops the row.
    ''' </summary>
    Private Sub DeleteSerial(sender As System.Object, e As System.EventArgs) Handles DeleteSerialMenuItem.Click

        If UserRights.IsAllowed("purchase_return", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim msgRB As String = String.Empty


        ' The format puts argument {1} first. With product "Pen" and serial "X1", the default case
        ' reads "Are you sure to delete Serial No. 'X1' of 'Pen'?".
        Select Case Defaults.SerialLabel
            Case "Part No"
                msgRB = String.Format("Are you sure to delete Part No. '{1}' of '{0}'?", _selectedProductName, _selectedSerialNo)
            Case "Barcode"
                msgRB = String.Format("Are you sure to delete Barcode '{1}' of '{0}'?", _selectedProductName, _selectedSerialNo)
            Case "Batch No"
                msgRB = String.Format("Are you sure to delete Batch No. '{1}' of '{0}'?", _selectedProductName, _selectedSerialNo)


            Case Else
                msgRB = String.Format("Are you sure to delete Serial No. '{1}' of '{0}'?", _selectedProductName, _selectedSerialNo)

        End Select
        If My.Forms.DashboardForm.ConfirmActions Then
            ' Button2 makes No the default, so pressing Enter does not delete.
            If MessageBox.Show(msgRB, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' An empty approval code skips the passcode prompt. Otherwise the passcode dialog must
        ' return OK, or the delete stops here.
        If My.Forms.DashboardForm.ApprovalCode = String.Empty Then

        Else

            If New PasscodeForm().ShowDialog = Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
        End If

        sqlconn.Open()

        Dim serialTransaction As SqlCeTransaction
        serialTransaction = sqlconn.BeginTransaction

        Dim sqlbi As String
        sqlbi = String.Empty

        ' The row is kept and only flagged. UpdatedBy and UpdatedOn take the company name and the
        ' current time.
        sqlbi += "UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
        sqlbi += "WHERE Id = @Id"

        Using cmdbi As New SqlCeCommand
            With cmdbi
                .Transaction = serialTransaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sqlbi
                .Parameters.AddWithValue("@Id", SelectedSerialId)
                .Parameters.AddWithValue("@Deleted", True)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmdbi.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    serialTransaction.Rollback()
                Catch exr As Exception
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Purchase R Serial Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase R Serial Del")

                Exit Sub
            End Try
        End Using


        ' Commits immediately, then closes sqlconn before the reload, in the same order as
        ' SaveSerial.
        serialTransaction.Commit(CommitMode.Immediate)

        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        LoadSerialGrid()
        IsEditing = True



        ' Arguments are again swapped in the format, so {1} is the product and {0} is the serial,
        ' giving for example "'Pen' Product Serial No.'X1' Deleted Successfully".
        Select Case Defaults.SerialLabel
            Case "Part No"
                msgRB = String.Format("'{1}' Product Part No.'{0}' Deleted Successfully", _selectedSerialNo, _selectedProductName)
            Case "Barcode"
                msgRB = String.Format("'{1}' Product Barcode No.'{0}' Deleted Successfully", _selectedSerialNo, _selectedProductName)
            Case "Batch No"
                msgRB = String.Format("'{1}' Product Batch No.'{0}' Deleted Successfully", _selectedSerialNo, _selectedProductName)
            Case Else
                msgRB = String.Format("'{1}' Product Serial No.'{0}' Deleted Successfully", _selectedSerialNo, _selectedProductName)

        End Select

        MessageBox.Show(msgRB, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(msgRB, "User", "Purchase Return Serial Del")

    End Sub

    ''' <summary>
    ''' Upper-cases the serial box whenever it loses focus, matching the upper-casing applied when
    ''' the serial is saved.
    ''' </summary>
    Private Sub UppercaseSerialText(sender As System.Object, e As System.EventArgs) Handles SerialNoBox.LostFocus
        SerialNoBox.Text = SerialNoBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Trims and title-cases the unit text when focus leaves the unit box.
    ''' </summary>
    Private Sub NormalizeUnitText(sender As System.Object, e As System.EventArgs) Handles UnitCombo.Leave
        UnitCombo.Text = AppUtilities.ToTitleCase(Trim(UnitCombo.Text))
    End Sub

    ''' <summary>
    ''' Pressing Enter in the serial box calls SaveSerialNumber.
    ''' </summary>
    Private Sub HandlePreviewKeyDown(sender As System.Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles SerialNoBox.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            SaveSerialNumber()
        End If
    End Sub

End Class
