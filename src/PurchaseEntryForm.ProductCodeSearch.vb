' Handles the item-entry side of a purchase form: it looks up products by item code, by id, or by
' serial/barcode prefix and fills the line boxes, saves serial numbers for purchased products into
' StockSerials, and shows running serial counts and the supplier's balance. Every lookup follows
' the same pattern: it clears the item boxes, reads the ProductMaster row, fills name, unit, tax,
' price and cess, and sets the total to quantity times purchase price. Each method opens and
' closes the form's shared _connection itself, so the connection is expected to be closed when one
' of them starts. The serial screen depends on ItemCode as the purchase's id, on Pdt holding the
' lines already added, and on LoadSerials to refresh after a save.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseEntryForm
    Inherits System.Windows.Forms.Form

#Region "Form Variable"
    ''' <summary>
    ''' Set to True after a serial row is committed. It is never reset here, so it records that at
    ''' least one save succeeded.
    ''' </summary>
    Friend isSrlSave As Boolean
    ''' <summary>
    ''' Holds the trimmed search text when a serial/barcode prefix matches more than one stock
    ''' serial, just before MatchingItemsForm is shown.
    ''' </summary>
    Friend searchWord As String

#End Region

    ''' <summary>
    ''' Validates the serial screen, rejects a serial already recorded for this product as PURCHASE,
    ''' then inserts one StockSerials row inside a transaction. After that it refreshes the list and
    ''' clears the per-serial boxes.
    ''' </summary>
    Private Sub SavePurchaseSerial()
        ' The permission check comes first, so a user without Add rights gets no validation icons
        ' and nothing touches the database.
        If UserRights.IsAllowed("purchase_bill", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Index 0 counts as no product chosen. Each icon is set on its own, so with both fields
        ' missing both icons show, and a field that is now filled loses a stale icon.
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

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            SerialProductErrorIcon.Visible = False
            SerialNoErrorIcon.Visible = False


            Dim pid As String
            ' SelectedValue is the product id used for the duplicate check and the insert. The
            ' display name is read from the bound DataRowView only for the log message.
            pid = SerialProductComboBox.SelectedValue.ToString
            Dim pname As String = CType(SerialProductComboBox.SelectedItem, DataRowView)("ProductName")

            Dim srlno As String
            ' The serial is trimmed and uppercased before the duplicate check and the insert, so
            ' "ab12 " and "AB12" count as the same serial.
            srlno = Trim(SerialNoBox.Text).ToUpper
            Dim SalePrice As String = Trim(SalePriceTextBox.Text)
            Dim MinSalePrice As String = Trim(MinSalePriceTextBox.Text)
            Dim MRP1 As String = Trim(MrpTextBox.Text)
            Dim imei1 As String = Trim(ImeiOneBox.Text.ToUpper)
            Dim imei2 As String = Trim(ImeiTwoBox.Text.ToUpper)

            ' Returns False when the serial already exists, so the insert never runs and the boxes
            ' keep their text for correction.
            If DatabaseChecks.IsSerialAvailable(pid, srlno, "PURCHASE") = False Then
                MessageBox.Show("Serial Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' The connection is opened here, not earlier, so the validation and duplicate
                ' exits above never leave it open.
                _connection.Open()
                Dim taction As SqlCeTransaction
                taction = _connection.BeginTransaction()
                Dim Query As String
                Query = String.Empty

                Query += "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, MRP, Qty, IMEI1, IMEI2, ExpiryDate, CreatedBy, CreatedOn)"
                Query += " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @MinSalePrice, @SalePrice, @SalePrice2, @SalePrice3, @MRP, @Qty, @IMEI1, @IMEI2, @ExpiryDate, @CreatedBy, @CreatedOn)"
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = taction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = Query
                        .Parameters.AddWithValue("@AccountType", "PURCHASE")
                        ' ItemCode is stored as the account id of the PURCHASE row.
                        ' OnProductSelected uses the same value as the purchase transaction id.
                        .Parameters.AddWithValue("@AccountId", ItemCode)
                        .Parameters.AddWithValue("@ProductId", pid)
                        .Parameters.AddWithValue("@SerialNo", srlno)
                        ' Each optional text field follows the same rule: blank after trimming
                        ' becomes DBNull, and anything else is passed as the raw string for the
                        ' database to convert.
                        If SalePrice = "" Then
                            .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SalePrice", SalePrice)
                        End If
                        ' _salePrice2, _salePrice3, _expiryDate and SerialQuantity are form-level
                        ' fields, not boxes on this screen. In VB, a Nothing string compares equal
                        ' to "", so an unset field is also saved as NULL.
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

                        If MinSalePrice = "" Then
                            .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@MinSalePrice", MinSalePrice)
                        End If
                        If MRP1 = "" Then
                            .Parameters.AddWithValue("@MRP", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@MRP", MRP1)
                        End If
                        If SerialQuantity = String.Empty Then
                            .Parameters.AddWithValue("@Qty", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@Qty", SerialQuantity)
                        End If
                        If imei1 = String.Empty Then
                            .Parameters.AddWithValue("@IMEI1", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@IMEI1", imei1)
                        End If
                        If imei2 = String.Empty Then
                            .Parameters.AddWithValue("@IMEI2", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@IMEI2", imei2)
                        End If
                        If _expiryDate = String.Empty Then
                            .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                        Else
                            ' The expiry string is parsed with CDate, which uses the current
                            ' culture. It is sent typed as DateTime, unlike the price fields,
                            ' which go as text.
                            .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(_expiryDate)
                        End If
                        .Parameters.AddWithValue("@StockTrackerId", _stockTrackerId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' CreatedOn takes the local machine time at the moment of the insert.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With
                    ' Only the ExecuteNonQuery is guarded. If it fails, the transaction is rolled
                    ' back, the connection closed, the user told and the error logged, and the
                    ' method returns before the commit.
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            taction.Rollback()
                        Catch ex1 As Exception
                            ' Only the first 250 characters of the exception text are logged.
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
                ' CommitMode.Immediate asks SQL Server Compact to flush the commit to the database
                ' file at once rather than defer it.
                taction.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                ' The list is reloaded only after the commit and close, so it reads the new row
                ' through a fresh open of the connection.
                LoadSerials()
                isSrlSave = True
                DatabaseLogging.LogEvent(String.Format("'{0}' product serial no. '{1}' successfully added", pname, srlno), "User", "Purchase Serial Save")
            End If
            ' This is reached only after a successful save. Product, prices and quantity stay
            ' filled, so the next serial of the same product can be typed straight away.
            ImeiOneBox.Text = ""
            ImeiTwoBox.Text = ""
            SerialNoBox.Text = ""
            SerialNoBox.Focus()
        End If
    End Sub

#Region "Get Items code and Items"
    ''' <summary>
    ''' Fills the total only when it is blank on focus, so a total typed by hand is never
    ''' overwritten. For example, quantity "2" and price "150.00" give Val 2 × 150 = 300, shown
    ''' through FormatAmount. A zero, negative or non-numeric quantity gives 0.
    ''' </summary>
    Private Sub UpdateAmount(ByVal sender As Object, ByVal e As System.EventArgs) Handles TotalPriceBox.GotFocus
        If Trim(TotalPriceBox.Text) = "" Then
            Dim igamt As Decimal = 0.0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(igamt)
            Else
                igamt = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                TotalPriceBox.Text = AppUtilities.FormatAmount(igamt)
            End If
        End If
    End Sub

    Private Sub NormalizeUnit(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnitComboBox.Leave
        ' On leaving the unit box, its text is trimmed and title-cased, so " box " becomes "Box"
        ' before it is saved.
        UnitComboBox.Text = AppUtilities.ToTitleCase(Trim(UnitComboBox.Text))
    End Sub

#End Region

    ''' <summary>
    ''' Sets the search label from the configured serial label when tagging mode is picked. Any
    ''' value other than the three listed, including empty, shows "Serial No.".
    ''' </summary>
    Private Sub UpdateSearchLabel(sender As Object, e As EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked Then
            Select Case Defaults.SerialLabel
                Case "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        End If
    End Sub

    Private Sub SetItemCodeLabel(sender As Object, e As EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked Then
            TaggingTextLabel.Text = "Item Code"
        End If
    End Sub

    ''' <summary>
    ''' Enter in the search box dispatches to the code lookup or the serial/barcode lookup,
    ''' depending on which radio button is checked. Other keys are ignored.
    ''' </summary>
    Private Sub HandleSearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadioButton.Checked Then
                LoadProductByCode(Trim(CodeTextBox.Text))
            End If

            If TaggingRadioButton.Checked Then
                SearchBySerialOrBarcode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every lookup calls this first, so a column that is NULL in the new product leaves its box
    ''' blank instead of showing the previous item's value.
    ''' </summary>
    Private Sub ClearItemFields()
        ItemNameBox.Text = ""
        ItemTaxComboBox.Text = ""
        QuantityBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceBox.Text = ""
        UnitComboBox.Text = ""
        ProductDiscountTextBox.Text = ""
        CessComboBox.Text = ""
    End Sub

#Region "Search Item"
    ''' <summary>
    ''' Looks up an active, non-deleted product by exact code. On a match it fills the line and
    ''' moves focus to quantity. On no match it clears the code box and keeps focus there. An empty
    ''' code does nothing and never opens the connection.
    ''' </summary>
    Friend Sub LoadProductByCode(ByVal iCode As String)
        If iCode <> "" Then
            ClearItemFields()
            _connection.Open()
            Dim KeyCdQry As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where ProductCode = @ProductCode and Deleted = 0 and Status = 1"
            Dim cmd As New SqlCeCommand(KeyCdQry, _connection)
            cmd.Parameters.AddWithValue("ProductCode", iCode)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            If dr.Read Then
                iCode = dr.Item("Id")
                If dr.Item("ProductName") IsNot DBNull.Value Then
                    ' The handler is detached while the name is set from the database, so
                    ' checkinput does not react to this text change. It is reattached right after.
                    RemoveHandler ItemNameBox.TextChanged, AddressOf checkinput
                    ItemNameBox.Text = dr.Item("ProductName").ToString
                    AddHandler ItemNameBox.TextChanged, AddressOf checkinput
                End If



                If dr.Item("UoM") IsNot DBNull.Value Then
                    UnitComboBox.Text = dr.Item("UoM").ToString
                Else
                    UnitComboBox.Text = ""
                End If

                If dr.Item("IGSTRate") IsNot DBNull.Value Then
                    ' The IGST rate fills the tax box only for GST purchases. Otherwise the tax
                    ' box stays blank from ClearItemFields.
                    If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(dr.Item("IGSTRate"))
                    End If
                End If

                If dr.Item("PurchasePrice") IsNot DBNull.Value Then
                    PurchasePriceBox.Text = AppUtilities.FormatAmount(dr.Item("PurchasePrice"))
                End If

                Dim Qty As Decimal
                ' QuantityBox was just emptied by ClearItemFields, so this normally sets it to
                ' "1".
                If Trim(QuantityBox.Text) = "" Then
                    QuantityBox.Text = "1"
                End If
                If Val(QuantityBox.Text) <= 0 Then
                    Qty = 0
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                Else
                    ' Despite its name, Qty holds the line amount. For example, 1 × "250.00" =
                    ' 250.
                    Qty = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                End If

                ' Cess is shown only when cess is enabled on the dashboard and the purchase type
                ' is GST. Val turns the stored rate into a number, which is assigned as text, so
                ' 12 shows as "12".
                If DashboardForm.GstCessEnabled = True Then
                    If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                        If dr.Item("CessRate") IsNot DBNull.Value Then
                            CessComboBox.Text = Val(dr.Item("CessRate"))
                        End If
                    End If
                End If

                QuantityBox.Focus()
                ' The code box is cleared on success, ready for the next scan.
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If
            dr.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same fill as LoadProductByCode, but keyed on the product id, and it only requires Status =
    ''' 1, so a row marked deleted can still be loaded here. The quantity is always reset to 1.
    ''' </summary>
    Friend Sub LoadProductById(ByVal pcode As String)
        If pcode <> "" Then
            ClearItemFields()
            _connection.Open()
            Dim KeyCdQry As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
            Dim cmd As New SqlCeCommand(KeyCdQry, _connection)
            cmd.Parameters.AddWithValue("Id", pcode)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            If dr.Read Then

                If dr.Item("ProductName") IsNot DBNull.Value Then
                    RemoveHandler ItemNameBox.TextChanged, AddressOf checkinput
                    ItemNameBox.Text = dr.Item("ProductName").ToString
                    AddHandler ItemNameBox.TextChanged, AddressOf checkinput
                End If

                If dr.Item("UoM") IsNot DBNull.Value Then
                    UnitComboBox.Text = dr.Item("UoM").ToString
                Else
                    UnitComboBox.Text = ""
                End If

                If dr.Item("PurchasePrice") IsNot DBNull.Value Then
                    PurchasePriceBox.Text = AppUtilities.FormatAmount(dr.Item("PurchasePrice"))
                End If

                If dr.Item("IGSTRate") IsNot DBNull.Value Then
                    If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(dr.Item("IGSTRate"))
                    End If
                End If
                ' The quantity is forced to 1 here, where LoadProductByCode only defaults it when
                ' blank.
                QuantityBox.Text = "1"

                Dim Qty As Decimal
                If Val(QuantityBox.Text) <= 0 Then
                    Qty = 0
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                Else
                    Qty = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                End If

                If DashboardForm.GstCessEnabled = True Then
                    If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                        If dr.Item("CessRate") IsNot DBNull.Value Then
                            CessComboBox.Text = Val(dr.Item("CessRate"))
                        End If
                    End If
                End If

                QuantityBox.Focus()
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If
            dr.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Searches stock serials whose number starts with the typed text. More than one match hands
    ''' off to MatchingItemsForm. Zero or one match falls through to a serial lookup, then an exact
    ''' barcode lookup, each of which can fill the line.
    ''' </summary>
    Private Sub SearchBySerialOrBarcode()
        If Trim(CodeTextBox.Text) <> "" Then
            ClearItemFields()
            _connection.Open()
            Dim srchselkey As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim cmd As New SqlCeCommand(srchselkey, _connection)
            ' The "%" makes this a prefix match, so "AB12" also matches "AB123" and "AB12X".
            cmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If reader.Read Then
                If reader.Item("Expr1") IsNot DBNull.Value Then
                    ' Only a count above 1 opens the picker. The form is shown modeless with this
                    ' form as owner, and the reader and connection are closed before returning.
                    If CInt(reader.Item("Expr1").ToString) > 1 Then
                        searchWord = Trim(CodeTextBox.Text)
                        IsEditing2 = True

                        MatchingItemsForm.Show(Me)

                        reader.Close()
                        _connection.Close()
                        Exit Sub
                    End If
                End If
            Else
                reader.Close()
                _connection.Close()
                Exit Sub
            End If
            ' This reader is closed before the next command runs on the same connection.
            reader.Close()

            Dim serl, prid As String
            serl = String.Empty
            ' Same filter as the count query. The count check has already limited the matches to
            ' zero or one, so this reads that single row, if any.
            srchselkey = "Select SerialNo, ProductId from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            cmd = New SqlCeCommand(srchselkey, _connection)
            cmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            Dim readr As SqlCeDataReader = cmd.ExecuteReader()
            If readr.Read Then
                If readr.Item("SerialNo") IsNot DBNull.Value Then
                    serl = readr.Item("SerialNo").ToString
                End If
                If readr.Item("ProductId") IsNot DBNull.Value Then
                    prid = readr.Item("ProductId").ToString
                    ' The serial reader is closed before the product query runs. The matched
                    ' serial's product is loaded with the same fill steps as LoadProductById.
                    srchselkey = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    readr.Close()
                    Dim cmd1 As New SqlCeCommand(srchselkey, _connection)
                    cmd1.Parameters.AddWithValue("@Id", prid)
                    Dim dr As SqlCeDataReader = cmd1.ExecuteReader()
                    If dr.Read Then
                        If dr.Item("ProductName") IsNot DBNull.Value Then
                            RemoveHandler ItemNameBox.TextChanged, AddressOf checkinput
                            ItemNameBox.Text = dr.Item("ProductName").ToString
                            AddHandler ItemNameBox.TextChanged, AddressOf checkinput
                        End If
                        If dr.Item("UoM") IsNot DBNull.Value Then
                            UnitComboBox.Text = dr.Item("UoM").ToString
                        Else
                            UnitComboBox.Text = ""
                        End If
                        If dr.Item("IGSTRate") IsNot DBNull.Value Then
                            If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                                ItemTaxComboBox.Text = AppUtilities.FormatAmount(dr.Item("IGSTRate"))
                            End If
                        End If
                        If dr.Item("PurchasePrice") IsNot DBNull.Value Then
                            PurchasePriceBox.Text = AppUtilities.FormatAmount(dr.Item("PurchasePrice"))
                        End If

                        QuantityBox.Text = "1"

                        Dim Qty As Decimal
                        If Val(QuantityBox.Text) <= 0 Then
                            Qty = 0
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                        Else
                            Qty = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                        End If

                        If DashboardForm.GstCessEnabled = True Then
                            If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                                If dr.Item("CessRate") IsNot DBNull.Value Then
                                    CessComboBox.Text = Val(dr.Item("CessRate"))
                                End If
                            End If
                        End If


                        QuantityBox.Focus()
                    End If
                End If
            End If

            readr.Close()


            ' The barcode lookup is exact, not a prefix match. With several saved entries for one
            ' barcode, ORDER BY ID DESC makes the highest ID win.
            srchselkey = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            cmd = New SqlCeCommand(srchselkey, _connection)
            cmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            Dim rders As SqlCeDataReader = cmd.ExecuteReader()
            ' A barcode hit runs after the serial step, so its product overwrites anything the
            ' serial match filled. With no barcode row, the method returns and leaves the serial
            ' result in place.
            If rders.Read Then
                If rders.Item("ProductId") IsNot DBNull.Value Then
                    prid = rders.Item("ProductId").ToString
                    srchselkey = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    rders.Close()
                    Dim cmd1 As New SqlCeCommand(srchselkey, _connection)
                    cmd1.Parameters.AddWithValue("@Id", prid)
                    Dim rdr As SqlCeDataReader = cmd1.ExecuteReader()
                    If rdr.Read Then
                        If rdr.Item("ProductName") IsNot DBNull.Value Then
                            RemoveHandler ItemNameBox.TextChanged, AddressOf checkinput
                            ItemNameBox.Text = rdr.Item("ProductName").ToString
                            AddHandler ItemNameBox.TextChanged, AddressOf checkinput
                        End If
                        If rdr.Item("UoM") IsNot DBNull.Value Then
                            UnitComboBox.Text = rdr.Item("UoM").ToString
                        Else
                            UnitComboBox.Text = ""
                        End If
                        If rdr.Item("IGSTRate") IsNot DBNull.Value Then
                            If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                                ItemTaxComboBox.Text = AppUtilities.FormatAmount(rdr.Item("IGSTRate"))
                            End If
                        End If
                        If rdr.Item("PurchasePrice") IsNot DBNull.Value Then
                            PurchasePriceBox.Text = AppUtilities.FormatAmount(rdr.Item("PurchasePrice"))
                        End If

                        QuantityBox.Text = "1"

                        Dim Qty As Decimal
                        If Val(QuantityBox.Text) <= 0 Then
                            Qty = 0
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                        Else
                            Qty = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Qty)
                        End If

                        If DashboardForm.GstCessEnabled = True Then
                            If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                                If rdr.Item("CessRate") IsNot DBNull.Value Then
                                    CessComboBox.Text = Val(rdr.Item("CessRate"))
                                End If
                            End If
                        End If


                        QuantityBox.Focus()
                    End If
                End If
            Else
                rders.Close()

                _connection.Close()
                Exit Sub
            End If

            rders.Close()


            _connection.Close()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Resets the serial boxes for the newly chosen product. It then shows how many units are
    ''' already added against how many were purchased on this bill. Index 0 hides the label and
    ''' skips the database.
    ''' </summary>
    Private Sub OnProductSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialProductComboBox.SelectedIndexChanged
        MinSalePriceTextBox.Text = ""
        MrpTextBox.Text = ""
        SalePriceTextBox.Text = ""
        SerialNoBox.Text = ""
        ' Quantity is reset before the query, so a product with no purchase lines shows 0
        ' purchased.
        Quantity = 0
        If Defaults.ShowUnitColumn Then
            ' The expiry button is re-enabled and its caption reset on every product change when
            ' the unit column is shown.
            ExpiryButton.Enabled = True
            ExpiryButton.Text = "Set Expiry Date"
        End If
        If SerialProductComboBox.SelectedIndex > 0 Then
            TotalSerialsLabel.Visible = True
        Else
            TotalSerialsLabel.Visible = False
            Exit Sub
        End If

        _connection.Open()
        ' Sums Qty for this product across the non-deleted lines of the current purchase (ItemCode
        ' as PurchaseTranId). The CAST lets the sum work if Qty is stored as text. For example,
        ' lines of 2 and 3 give 5.
        Dim getAddedQty As String = "SELECT SUM(CAST(PP.Qty AS DEC)) as Expr1 FROM PurchaseParticulars PP, ProductMaster PM WHERE PP.ProductId = PM.Id and PP.PurchaseTranId = @PurchaseId and PP.ProductId = @ItemId and PP.Deleted = 0"
        Dim addqtycmd As New SqlCeCommand(getAddedQty, _connection)
        addqtycmd.Parameters.AddWithValue("PurchaseId", ItemCode)
        addqtycmd.Parameters.AddWithValue("ItemId", SerialProductComboBox.SelectedValue)
        Dim adqtyrdr As SqlCeDataReader = addqtycmd.ExecuteReader()

        If adqtyrdr.Read Then
            If adqtyrdr.Item("Expr1") IsNot DBNull.Value Then
                ' A NULL sum, meaning no matching lines, leaves Quantity at 0.
                Quantity = Val(adqtyrdr.Item("Expr1"))
            End If
        End If
        adqtyrdr.Close()
        _connection.Close()
        Dim prsnm As String = CType(SerialProductComboBox.SelectedItem, DataRowView)("ProductName")
        If Defaults.ShowUnitColumn Then
            ' The label reads added/purchased. With ShowUnitColumn the count sums Qty of the
            ' product's Pdt rows; otherwise it counts those rows. For example, 3 added
            ' against 5 purchased shows "3/5 Added" as formatted by FormatAmount. Quotes in the
            ' name are doubled for the filter expression, so Men's Shoe becomes Men''s Shoe.
            ' Pdt must already be filled here.
            AddedQuantity = IIf(IsDBNull(Pdt.Compute("Sum(Qty)", "ProductName = '" & prsnm.Replace("'", "''") & "'")), "0", Pdt.Compute("Sum(Qty)", "ProductName = '" & prsnm.Replace("'", "''") & "'"))
        Else
            AddedQuantity = IIf(IsDBNull(Pdt.Compute("Count(Id)", "ProductName = '" & prsnm.Replace("'", "''") & "'")), "0", Pdt.Compute("Count(Id)", "ProductName = '" & prsnm.Replace("'", "''") & "'"))
        End If
        TotalSerialsLabel.Text = AppUtilities.FormatAmount(AddedQuantity) & "/" & AppUtilities.FormatAmount(Quantity) & " Added"
    End Sub

    'Balance Show
    Private Sub HideBalanceLabel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendorComboBox.TextChanged
        ' Hides the balance label as soon as the vendor text changes, but only once a balance has
        ' been shown.
        If BalanceShown Then
            SupplierInfoLabel.Visible = False
        End If
    End Sub

    Private Sub ShowAccountBalance(LedgerID As String)
        ' The ledger balance is negated for display and formatted with two decimals in Indian
        ' grouping. For example, -150000 from GetAccountBalance shows as 1,50,000.00.
        SupplierInfoLabel.Text = "A/c Balance :     " & Defaults.CurrencySymbol & " " & (BillingData.GetAccountBalance(LedgerID, "SUPPLIER") * -1D).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        SupplierInfoLabel.Visible = True
        ' BalanceShown lets HideBalanceLabel know there is a label to hide when the vendor text
        ' changes.
        BalanceShown = True
    End Sub

End Class
