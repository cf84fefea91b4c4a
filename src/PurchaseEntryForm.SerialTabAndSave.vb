' Code behind a purchase-bill form covering the items grid, vendor validation and the tab where
' serial, batch or part numbers are recorded against a saved bill. ItemCode identifies the current
' bill: the serial tab refuses to work until it is set. LoadProductList fills the product picker
' from that bill's lines, and SaveItemSerial inserts one StockSerials row per entry inside a
' transaction on the shared _connection. Each database step opens _connection and closes it again,
' so it must be closed between calls. Defaults.ShowUnitColumn switches saving between
' quantity-based batch entries and one-tag-per-save serials.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid.Columns
Imports BarcodeLib
Imports CefSharp

Partial Public Class PurchaseEntryForm
    Inherits Form
#Region "Common Variables"
    ''' <summary>
    ''' Set to True after a serial entry is committed. Nothing in this code resets it.
    ''' </summary>
    Friend lsSave As Boolean

#End Region
#Region "Purchase Bill DataGridView Events"

    ''' <summary>
    ''' Opens the grid's context menu at the mouse on any data-row click. Header clicks (RowIndex
    ''' -1) are ignored.
    ''' </summary>
    Private Sub ShowRowContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim X As Integer

            Dim Y As Integer
            ' MousePosition is in screen coordinates, so subtracting the form's Location gives a
            ' point relative to the form, with small fixed offsets applied.
            X = MousePosition.X - Me.Location.X - 5
            Y = MousePosition.Y - Me.Location.Y - 23
            Dim MParam As Point
            MParam = New Point(X, Y)
            GridContextMenu.Show(Me, MParam)
            ' The clicked row is remembered in the shared SelectedRowIndex so the menu's actions
            ' can act on it after the menu opens.
            SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' A double-click edits a row, but only for users with Update rights on purchase bills.
    ''' </summary>
    Private Sub OpenRowEditor(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If Not UserRights.IsAllowed("purchase_bill", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If e.RowIndex >= 0 Then
            ' SelectedRowIndex is set before the dialog opens because the edit form is created
            ' without arguments.
            SelectedRowIndex = e.RowIndex
            Dim chd = New EditPurchaseParticularsForm
            chd.ShowDialog()
        End If
    End Sub


#End Region
    ''' <summary>
    ''' When the form is first displayed, focus goes to the date and IsCancelled starts as True.
    ''' </summary>
    Private Sub FocusDateOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        DatePicker.Focus()
        IsCancelled = True
    End Sub
#Region "Purchase Bill TextBox Events"
    ''' <summary>
    ''' When True, leaving the vendor box skips every check below.
    ''' </summary>
    Dim supplier_name_not_available As Boolean
    ''' <summary>
    ''' Validates the vendor on leaving the box. A known name loads its tax state. An unknown name
    ''' can be added through the accounts form, or it is cleared and focus goes back to the box.
    ''' </summary>
    Private Sub ValidateSupplierName(sender As Object, e As EventArgs) Handles VendorComboBox.Leave
        If Not supplier_name_not_available AndAlso Trim(VendorComboBox.Text) <> "" Then
            ' The name is title-cased before the lookup, so the stored form and the existence
            ' check use the same casing.
            VendorComboBox.Text = AppUtilities.ToTitleCase(Trim(VendorComboBox.Text))
            If DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text)) Then
                LoadSupplierTaxState(Trim(VendorComboBox.Text))
            Else
                Dim MsgResult1 = MessageBox.Show("You entered a new supplier name '" & Trim(VendorComboBox.Text) & "' which does not exist in database. Do you like to add new supplier?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If MsgResult1 = DialogResult.No Then
                    VendorComboBox.Text = ""
                    VendorComboBox.Focus()
                    Exit Sub
                ElseIf MsgResult1 = DialogResult.Yes Then
                    ' Adding a supplier needs Add rights. Without them the entry is cleared as if
                    ' the user had answered No.
                    If Not UserRights.IsAllowed("purchase_bill", "Add") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        VendorComboBox.Text = ""
                        VendorComboBox.Focus()
                        Exit Sub
                    End If
                    ' The account type and proposed name go through DashboardForm fields because
                    ' AccountsForm is opened with no arguments.
                    My.Forms.DashboardForm.DocumentType = "Supplier"
                    My.Forms.DashboardForm.DocumentNumber = Trim(VendorComboBox.Text)
                    Dim ledger_supplier As New AccountsForm
                    ledger_supplier.ShowDialog()
                    ' The name is checked again after the dialog closes, because the user may have
                    ' closed it without saving.
                    If DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text)) Then
                        ' LoadSuppliers rebinds the combo and can replace its text, so the name is
                        ' saved first and put back afterwards.
                        Dim TmpStr = Trim(VendorComboBox.Text)
                        LoadSuppliers()
                        VendorComboBox.Text = TmpStr
                        LoadSupplierTaxState(Trim(VendorComboBox.Text))
                    Else
                        VendorComboBox.Text = ""
                        VendorComboBox.Focus()
                        Exit Sub
                    End If

                End If
            End If
        End If
    End Sub
#End Region
#Region "Purchase Bill Button Events"

    ''' <summary>
    ''' The product list and serials load first. If no bill has been saved yet (ItemCode empty), a
    ''' warning follows and the first tab is selected again.
    ''' </summary>
    Private Sub OnSerialsTabEnter(sender As Object, e As EventArgs) Handles SerialsTabPage.Enter
        LoadProductList()
        LoadSerials()
        SerialProductComboBox.Focus()
        If ItemCode = String.Empty Then
            MessageBox.Show("Oops!! You need to first save purchase bill before adding " + SerialsTabPage.Text.ToLower() + ".", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TabControl.SelectTab("TabPage1")
        End If
    End Sub

    ''' <summary>
    ''' Fills the serial product picker with the distinct, non-deleted products on the current bill,
    ''' newest ProductId first.
    ''' </summary>
    Private Sub LoadProductList()
        Dim mySqlDataAdapter As New SqlCeDataAdapter
        Dim mySqlCommand As SqlCeCommand
        Dim bsstripresult As New DataSet
        Dim attendance_entry_SqlQuery As String = Nothing

        attendance_entry_SqlQuery = "SELECT DISTINCT PP.ProductId, PM.ProductName FROM PurchaseParticulars PP, ProductMaster PM WHERE PP.ProductId = PM.Id and PP.PurchaseTranId = @PurchaseTranId and PP.Deleted = 0 ORDER BY PP.ProductId desc"

        _connection.Open()
        mySqlCommand = New SqlCeCommand(attendance_entry_SqlQuery, _connection)
        ' A Nothing ItemCode is sent as an empty string, which matches no bill, so only the
        ' placeholder row appears.
        mySqlCommand.Parameters.AddWithValue("@PurchaseTranId", If(ItemCode, String.Empty))
        mySqlDataAdapter.SelectCommand = mySqlCommand
        mySqlDataAdapter.Fill(bsstripresult)
        mySqlDataAdapter.Dispose()
        mySqlCommand.Dispose()
        _connection.Close()

        ' A "Select" placeholder with ProductId "0" goes in at index 0. SaveItemSerial treats
        ' index 0 as nothing chosen.
        Dim rowIn1st As DataRow = bsstripresult.Tables(0).NewRow()
        rowIn1st("ProductId") = "0"
        rowIn1st("ProductName") = "Select"

        bsstripresult.Tables(0).Rows.InsertAt(rowIn1st, 0)

        SerialProductComboBox.DataSource = bsstripresult.Tables(0)
        SerialProductComboBox.ValueMember = "ProductId"
        SerialProductComboBox.DisplayMember = "ProductName"
        SerialProductComboBox.SelectedIndex() = 0


    End Sub

#End Region
    ''' <summary>
    ''' Saves one serial, batch or part entry for the chosen product. The checks run in order:
    ''' edition and role, rights, quantity limit, required fields, duplicate or expiry check,
    ''' optional confirmation, then the insert.
    ''' </summary>
    Private Sub SaveItemSerial(sender As Object, e As EventArgs) Handles SerialSaveButton.Click
        ' In admin mode this feature also needs the inventory identifiers role, otherwise the
        ' edition message is shown.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("inventory.identifiers") Then
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not UserRights.IsAllowed("purchase_bill", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Defaults.ShowUnitColumn Then
            ' In unit mode a save is allowed only while AddedQuantity plus this entry's quantity stays
            ' within Quantity. For example, with Quantity 10 and AddedQuantity 7, a quantity of "3"
            ' passes and "4" (11 > 10) is refused. Val of an empty SerialQuantity is 0.
            If Val(AddedQuantity + Val(SerialQuantity)) > Convert.ToDouble(Quantity) Then
                MessageBox.Show("You cannot add more quantity than purchased!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' Without the unit column each save adds one tag. It is refused once AddedQuantity reaches
            ' Quantity, so 5 of 5 blocks a sixth.
            If AddedQuantity >= Quantity Then
                MessageBox.Show("You cannot add more item tags!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Product and number are required. The error icons are updated on each attempt. When
        ' confirmations are off, the icons are the only feedback and nothing is saved.
        If SerialProductComboBox.SelectedIndex() = 0 OrElse Trim(SerialNoBox.Text) = "" Then
            If SerialProductComboBox.SelectedIndex() = 0 Then
                SerialProductErrorIcon.Visible = True
            Else
                SerialProductErrorIcon.Visible = False
            End If
            If Trim(SerialNoBox.Text) = "" Then
                SerialNoErrorIcon.Visible = True
            Else
                SerialNoErrorIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            SerialProductErrorIcon.Visible = False
            SerialNoErrorIcon.Visible = False
            ' Numbers and IMEIs are stored upper-cased and trimmed, so lookups made the same way
            ' match regardless of input case.
            Dim prdId As String = SerialProductComboBox.SelectedValue.ToString
            Dim product_name As String = CType(SerialProductComboBox.SelectedItem, DataRowView).Item("ProductName")
            Dim number As String = Trim(SerialNoBox.Text).ToUpper
            Dim SerialSalePrice As String = Trim(SalePriceTextBox.Text)
            Dim minSalePrice As String = Trim(MinSalePriceTextBox.Text)
            Dim serialMRPPrice As String = Trim(MrpTextBox.Text)
            Dim SlNoIMEI1 As String = Trim(ImeiOneBox.Text.ToUpper)
            Dim SlNoIMEI2 As String = Trim(ImeiTwoBox.Text.ToUpper)

            ' A blank sale price also clears the second and third price tiers, so all three are
            ' stored as NULL together.
            If SerialSalePrice = "" Then
                _salePrice2 = String.Empty
                _salePrice3 = String.Empty
            End If
            'Number Already Added
            If Not Defaults.ShowUnitColumn Then
                ' In serial mode a number already recorded for this product on purchases is
                ' refused. In unit mode a batch number may repeat, and the check is on expiry
                ' instead.
                If Not DatabaseChecks.IsSerialAvailable(prdId, number, "PURCHASE") Then
                    MessageBox.Show("Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub

                End If
            ElseIf Defaults.ShowUnitColumn Then
                ' Both dates must be present. They are compared as dates after CDate, so a batch
                ' entered again must keep the expiry first recorded for it.
                If _expiryDate <> String.Empty And BatchExpiryDate <> String.Empty Then
                    If CDate(_expiryDate) <> CDate(BatchExpiryDate) Then
                        MessageBox.Show("Selected expiry date is different from previously entered date '" + Format(CDate(BatchExpiryDate), "dd-MMM-yyyy") + "' for this batch number!! Please correct the issue.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If
            Dim msgResult As String = String.Empty
            ' Only the prompt wording depends on SerialLabel. "Barcode" and unknown labels use
            ' "Serial No.". In unit mode a batch with no expiry or no quantity gets a
            ' warning-style prompt.
            Select Case Defaults.SerialLabel
                Case "Part No"
                    msgResult = String.Format("Are you sure to save Part No. '{0}' of '{1}'?", number, product_name)
                Case "Barcode"
                    msgResult = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", number, product_name)
                Case "Batch No"
                    If Defaults.ShowUnitColumn Then
                        If _expiryDate = String.Empty OrElse SerialQuantity = String.Empty Then
                            msgResult = String.Format("Are you sure to save Batch No. '{0}' of '{1}' without entering its expiry date?", number, product_name)
                        Else
                            msgResult = String.Format("Are you sure to save Batch No. '{0}' of '{1}'?", number, product_name)
                        End If
                    Else
                        msgResult = String.Format("Are you sure to save Batch No. '{0}' of '{1}'?", number, product_name)
                    End If

                Case Else
                    msgResult = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", number, product_name)
            End Select

            ' The Yes/No prompt appears only when ConfirmActions is on. Otherwise the save goes
            ' ahead directly.
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show(msgResult, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    SerialProductComboBox.Focus()
                    Exit Sub
                End If
            End If
            ' The single insert runs in a transaction so a failure can be rolled back before the
            ' connection is closed.
            _connection.Open()
            Dim tran As SqlCeTransaction = _connection.BeginTransaction

            ' var for second query
            Dim strSql As String = String.Empty
            ' AccountType "PURCHASE" with AccountId = ItemCode ties the row to this bill. Each
            ' optional field below is sent as DBNull when its text is empty.
            strSql += "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, ExpiryDate, MRP, Qty, IMEI1, IMEI2, CreatedBy, CreatedOn)"
            strSql += " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @MinSalePrice, @SalePrice, @SalePrice2, @SalePrice3, @ExpiryDate, @MRP, @Qty, @IMEI1, @IMEI2, @CreatedBy, @CreatedOn)"
            Using NewProductcmd As New SqlCeCommand
                With NewProductcmd
                    .Transaction = tran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Parameters.AddWithValue("@AccountType", "PURCHASE")
                    .Parameters.AddWithValue("@AccountId", ItemCode)
                    .Parameters.AddWithValue("@ProductId", prdId)
                    .Parameters.AddWithValue("@SerialNo", number)
                    If SerialSalePrice = "" Then
                        .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice", SerialSalePrice)
                    End If
                    If _salePrice2 = "" Then
                        .Parameters.AddWithValue("@SalePrice2", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice2", _salePrice2)
                    End If
                    If _salePrice3 = "" Then
                        .Parameters.AddWithValue("@SalePrice3", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice3", _salePrice3)
                    End If
                    If minSalePrice = "" Then
                        .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MinSalePrice", minSalePrice)
                    End If
                    If serialMRPPrice = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", serialMRPPrice)
                    End If
                    If _expiryDate = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        ' Expiry is typed as DateTime and parsed with CDate, which follows the
                        ' current culture's date format.
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(_expiryDate)
                    End If
                    ' SerialQuantity holds this entry's quantity, the same value counted in the
                    ' quantity limit above.
                    If SerialQuantity = String.Empty Then
                        .Parameters.AddWithValue("@Qty", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Qty", SerialQuantity)
                    End If
                    If SlNoIMEI1 = String.Empty Then
                        .Parameters.AddWithValue("@IMEI1", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@IMEI1", SlNoIMEI1)
                    End If
                    If SlNoIMEI2 = String.Empty Then
                        .Parameters.AddWithValue("@IMEI2", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@IMEI2", SlNoIMEI2)
                    End If
                    ' _stockTrackerId links the entry to its stock tracker record. CreatedBy is
                    ' the company name and CreatedOn the local clock.
                    .Parameters.AddWithValue("@StockTrackerId", _stockTrackerId)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                ' On a failed insert the transaction is rolled back, the connection closed, the
                ' user told and the first 250 characters of the error logged. If the rollback
                ' itself throws, that error is logged instead and the method returns at once.
                Try
                    NewProductcmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Serial Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Serial Save")
                    Exit Sub
                End Try
            End Using
            ' CommitMode.Immediate flushes the change to the database file before returning.
            tran.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' The serial list is reloaded so the new entry shows, and lsSave records that a save
            ' happened.
            LoadSerials()
            lsSave = True
            Dim MessageText As String
            ' Every label case builds the same message text.
            Select Case Defaults.SerialLabel
                Case "Part No"
                    MessageText = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", product_name, number)
                Case "Barcode"
                    MessageText = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", product_name, number)
                Case "Batch No"
                    MessageText = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", product_name, number)
                Case Else
                    MessageText = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", product_name, number)
            End Select
            MessageBox.Show(MessageText, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(MessageText, "User", "Purchase Serial Save")
            ' Per-entry fields are cleared for the next scan. The product choice and the sale,
            ' minimum and MRP prices stay, so several serials of one product can be entered in a
            ' row.
            ImeiOneBox.Text = ""
            ImeiTwoBox.Text = ""
            SerialNoBox.Text = ""
            SerialNoBox.Focus()
            _salePrice2 = String.Empty
            _salePrice3 = String.Empty
            ' Expiry, quantity and the remembered batch expiry are reset, so the next batch's
            ' expiry check starts fresh.
            _expiryDate = String.Empty
            SerialQuantity = String.Empty
            BatchExpiryDate = String.Empty
        End If
    End Sub
End Class
