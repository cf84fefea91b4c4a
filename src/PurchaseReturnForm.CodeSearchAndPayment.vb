' Handles the purchase-return form's serial entry, product lookup and payment fields. Lookups by
' product code, by Id, or by serial/barcode all clear the item fields, fill name, unit, price, tax
' and cess from ProductMaster, then compute a line total as quantity × price less a percentage
' discount. Saving a serial checks rights and availability, then inserts one StockSerials row
' tagged "PURCHASE RETURN" inside a transaction on the shared sqlconn and reloads the serial grid.
' The database methods call sqlconn.Open without checking its state and close it before they
' return. Key-press, leave and change handlers keep the numeric boxes, the discount cap, the
' shipping tax and the balance in step.
Imports System.Management
Imports DevExpress.XtraBars.Controls
Imports System.Drawing.Printing
Imports DevExpress.XtraPdfViewer
Imports System.Data.SqlServerCe

Partial Public Class PurchaseReturnForm 'purchase return
    Inherits System.Windows.Forms.Form


    Dim AccountId As String

    ''' <summary>
    ''' Set by SearchBySerialOrBarcode to the trimmed search text just before MatchingItemsForm
    ''' opens for a serial prefix that matches more than one row. It is Friend, so other classes in
    ''' the assembly can read it.
    ''' </summary>
    Friend SearchText As String

    ''' <summary>
    ''' Runs in a fixed order: rights check, required-field check, availability check, then a
    ''' transactional insert. After the insert commits it refreshes the grid, logs the save and
    ''' clears the inputs. Each early exit happens before anything is written.
    ''' </summary>
    Private Sub SaveSerialNumber()
        If UserRights.IsAllowed("purchase_return", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Both error icons are set independently, so the user sees every missing field in one
        ' pass. SelectedIndex 0 is treated as "no product chosen".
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
        End If

        SerialProductErrorIcon.Visible = False
        SerialNoErrorIcon.Visible = False

        ' str is the product Id taken from SelectedValue. pname comes from the bound row's
        ' ProductName and is used only in the success log. The serial is trimmed and upper-cased,
        ' so "ab12" and "AB12" are checked and stored as the same value.
        Dim str As String = SerialProductComboBox.SelectedValue.ToString
        Dim pname As String = CType(SerialProductComboBox.SelectedItem, System.Data.DataRowView)("ProductName")
        Dim serialNo As String = Trim(SerialNoBox.Text).ToUpper
        ' The quantity text is kept in _lastBillNo, and the insert reads it as @Qty. An empty box
        ' becomes NULL.
        _lastBillNo = Trim(SerialQtyBox.Text)

        ' Checked before the connection is opened. A False result shows the warning and returns
        ' with no database work.
        Dim isAvailable As Boolean = DatabaseChecks.IsSerialAvailable(str, serialNo, "PURCHASE RETURN")

        If isAvailable = False Then
            MessageBox.Show("Oops!! This serial number either already exist in Purchase Return or never entered in purchase stock.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        sqlconn.Open()

        ' The single insert runs inside this transaction, and Commit is reached only if
        ' ExecuteNonQuery does not throw.
        Dim transaction As SqlCeTransaction = sqlconn.BeginTransaction()
        Dim query As String = String.Empty
        query = query & "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, ExpiryDate, Qty, CreatedBy, CreatedOn)"
        query = query & " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @ExpiryDate, @Qty, @CreatedBy, @CreatedOn)"

        Using add As New SqlCeCommand
            With add
                .Transaction = transaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("@AccountType", "PURCHASE RETURN")
                .Parameters.AddWithValue("@AccountId", AccountId)
                .Parameters.AddWithValue("@ProductId", str)
                .Parameters.AddWithValue("@SerialNo", serialNo)

                ' _expiryDate is filled by UpdateExpiryLabel whenever the serial text changes.
                ' Empty means NULL; otherwise it is parsed with CDate and sent as a typed
                ' DateTime.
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

                ' CreatedOn is typed DateTime and takes the local clock at the moment of saving.
                Dim param = .Parameters.Add("@CreatedOn", SqlDbType.DateTime)
                param.Value = Now()
            End With

            ' On failure a rollback is tried first. If the rollback itself throws, the connection
            ' is closed, the rollback error is logged and the method exits. Otherwise the
            ' connection is closed, the error is shown, and the first 250 characters of the
            ' original exception are logged. Both paths exit before Commit, so the grid and input
            ' boxes keep their values for a retry.
            Try
                add.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase R Serial Save RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) 'Error Message
                    Exit Sub
                End Try

                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) 'Error Message
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase R Serial Save")
                Exit Sub
            End Try

        End Using

        ' CommitMode.Immediate makes SQL Server CE flush the change to the database file at commit
        ' instead of deferring the flush.
        transaction.Commit(CommitMode.Immediate)

        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()

        ' The grid is reloaded only after the commit and close, so it reads the row that was just
        ' saved.
        LoadSerialGrid()
        Me.IsEditing = True

        DatabaseLogging.LogEvent(String.Format("'{0}' product serial no. '{1}' successfully added", pname, serialNo), "User", "Purchase Serial Save")

        ' The serial and quantity boxes are cleared but the product selection is kept, so the next
        ' serial for the same product can be typed at once.
        SerialNoBox.Text = ""
        SerialQtyBox.Text = ""
        SerialNoBox.Focus()
    End Sub

    ''' <summary>
    ''' Passes this form, the sender and the event args to NumericTypes.Execute along with a fixed
    ''' numeric argument. The handling itself lives in that class.
    ''' </summary>
    Private Sub ForwardFormEvent2(ByVal sender As Object, ByVal e As System.EventArgs) Handles TotalPriceBox.GotFocus
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Acts only when the radio becomes checked; when it is unchecked, CodeRadio's handler sets the
    ''' label instead. An unrecognised Defaults.SerialLabel value falls back to "Serial No.".
    ''' </summary>
    Private Sub UpdateSearchLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaggingRadio.CheckedChanged
        If TaggingRadio.Checked = True Then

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

    Private Sub ShowItemCodeLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeRadio.CheckedChanged
        If CodeRadio.Checked Then
            TaggingTextLabel.Text = "Item Code"
        End If
    End Sub

    ''' <summary>
    ''' Enter dispatches on whichever radio is checked. If neither is checked, the key does nothing.
    ''' </summary>
    Private Sub SearchOnEnterKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodeBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadio.Checked Then
                LoadProductByCode(Trim(CodeBox.Text))
            End If
            If TaggingRadio.Checked Then
                SearchBySerialOrBarcode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Quantity and discount are cleared too. Because of this, every lookup that follows starts
    ''' from an empty quantity and a zero discount.
    ''' </summary>
    Private Sub ClearProductFields()
        ItemBox.Text = ""
        ItemTaxCombo.Text = ""

        QuantityBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceBox.Text = ""
        UnitCombo.Text = ""

        CessCombo.Text = ""
        ProductDiscountBox.Text = ""
    End Sub

    ''' <summary>
    ''' Matches only products that are active (Status = 1) and not deleted. An empty code returns
    ''' before anything is cleared. When no product matches, the fields stay cleared and the code
    ''' box is emptied and refocused for another try.
    ''' </summary>
    Friend Sub LoadProductByCode(ByVal code As String)
        If code = "" Then Exit Sub
        ClearProductFields()

        sqlconn.Open()
        Dim query As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where ProductCode = @ProductCode and Deleted = 0 and Status = 1"
        Dim add As New SqlCeCommand(query, sqlconn)
        add.Parameters.AddWithValue("ProductCode", code)
        Dim reader As SqlCeDataReader = add.ExecuteReader

        If reader.Read Then
            code = reader("Id")

            If reader("ProductName") IsNot DBNull.Value Then
                ' FilterSuggestions is detached while the name is set in code and reattached
                ' afterwards. This stops the suggestion filter from running on text the user did
                ' not type.
                RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                ItemBox.Text = reader("ProductName").ToString
                AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
            End If

            If reader("UoM") IsNot DBNull.Value Then
                UnitCombo.Text = reader("UoM").ToString
            Else : UnitCombo.Text = ""
            End If

            If reader("IGSTRate") IsNot DBNull.Value Then
                ' The tax rate is filled only when the purchase type is "GST". Otherwise it stays
                ' empty from ClearProductFields.
                If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                    ItemTaxCombo.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                End If
            End If

            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
            End If

            ' ClearProductFields has just emptied the quantity, so on this path it is always set
            ' to 1.
            If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"

            ' Worked example: quantity 2, price 99.50 and discount 10 give 199 − 19.9 = 179.1. A
            ' quantity of 0 or less shows a total of 0.
            Dim mult As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
            Else
                mult = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discount As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    discount = mult * Val(ProductDiscountBox.Text) / 100
                End If
                mult = mult - discount

                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(mult, 2))

                TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
            End If

            ' Cess is filled only when DashboardForm has GST cess enabled and the purchase type is
            ' GST. Val reduces the stored rate to a plain number.
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                    If reader("CessRate") IsNot DBNull.Value Then
                        CessCombo.Text = Val(reader("CessRate"))
                    End If
                End If
            End If

            ' On a match, focus moves to the quantity box and the code box is emptied, ready for
            ' the next scan.
            QuantityBox.Focus()
            CodeBox.Text = ""
        Else
            CodeBox.Text = ""
            CodeBox.Focus()
        End If

        ' Both the match and no-match paths end here, so the reader and connection are closed
        ' either way.
        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Same fill and total logic as LoadProductByCode, but keyed by Id and filtered only on Status
    ''' = 1.
    ''' </summary>
    Friend Sub LoadProductById(ByVal id As String)
        If id = "" Then Exit Sub
        ClearProductFields()

        sqlconn.Open()
        Dim query As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
        Dim add As New SqlCeCommand(query, sqlconn)

        add.Parameters.AddWithValue("Id", id)
        Dim reader As SqlCeDataReader = add.ExecuteReader

        If reader.Read Then
            If reader("ProductName") IsNot DBNull.Value Then
                RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                ItemBox.Text = reader("ProductName").ToString
                AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
            End If

            If reader("UoM") IsNot DBNull.Value Then
                UnitCombo.Text = reader("UoM").ToString
            Else : UnitCombo.Text = ""
            End If

            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
            End If

            If reader("IGSTRate") IsNot DBNull.Value Then
                If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                    ItemTaxCombo.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                End If
            End If

            ' This is reached right after ClearProductFields, so the quantity defaults to 1 here
            ' as well.
            If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"

            ' Total is quantity × price less the discount percentage. For example, 1 × 250 with no
            ' discount gives 250.
            Dim mult As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
            Else
                mult = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discount As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    discount = mult * Val(ProductDiscountBox.Text) / 100
                End If
                mult = mult - discount

                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(mult, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
            End If

            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                    If reader("CessRate") IsNot DBNull.Value Then
                        CessCombo.Text = Val(reader("CessRate"))
                    End If
                End If
            End If


            QuantityBox.Focus()
            CodeBox.Text = ""
        Else : CodeBox.Text = ""
            CodeBox.Focus()
        End If

        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Searches in two stages on one open connection. First it counts serials that start with the
    ''' typed text in PURCHASE or STOCK ADJUSTMENT CREDIT rows; more than one match hands off to
    ''' MatchingItemsForm, and zero or one continues. A single serial match fills the product
    ''' fields. An exact barcode lookup then runs regardless, and a hit there overwrites those
    ''' fields.
    ''' </summary>
    Private Sub SearchBySerialOrBarcode()
        If Trim(CodeBox.Text) = "" Then Exit Sub
        ClearProductFields()

        sqlconn.Open()
        Dim query As String
        ' The match is by prefix: "SN1" matches "SN1", "SN10" and "SN1A". This is why a count
        ' above 1 needs the picker form.
        query = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        Dim countCmd As New SqlCeCommand(query, sqlconn)
        countCmd.Parameters.AddWithValue("@SearchWord", Trim(CodeBox.Text) & "%")
        Dim reader As SqlCeDataReader = countCmd.ExecuteReader

        If reader.Read Then
            If reader("Expr1") IsNot DBNull.Value AndAlso CInt((reader("Expr1")).ToString) > 1 Then
                SearchText = Trim(CodeBox.Text)
                IsSaved = True

                ' Show(Me) opens the picker modelessly with this form as owner. The method closes
                ' the reader and connection and returns straight away.
                My.Forms.MatchingItemsForm.Show(Me)
                reader.Close()
                sqlconn.Close()
                Exit Sub
            End If
        Else : reader.Close() : sqlconn.Close() : Exit Sub
        End If

        ' A count query returns one row, so execution reaches here when the count is 0 or 1.
        reader.Close()

        Dim pname As String = String.Empty
        Dim serialNo As String
        Dim productId As String
        query = "Select SerialNo, ProductId from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        Dim add As New SqlCeCommand(query, sqlconn)
        add.Parameters.AddWithValue("@SearchWord", Trim(CodeBox.Text) & "%")
        reader = add.ExecuteReader

        ' Only the first matching row is read. With a count of 0, Read is False and this block is
        ' skipped.
        If reader.Read Then
            If reader("SerialNo") IsNot DBNull.Value Then
                serialNo = (reader("SerialNo")).ToString
            End If

            If reader("ProductId") IsNot DBNull.Value Then
                productId = (reader("ProductId")).ToString

                query = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                ' The reader is closed before the product command runs, because the same reader
                ' variable is reused for the new query.
                reader.Close()
                Dim productCmd As New SqlCeCommand(query, sqlconn)
                productCmd.Parameters.AddWithValue("@Id", productId)
                reader = productCmd.ExecuteReader

                If reader.Read Then
                    If reader("ProductName") IsNot DBNull.Value Then
                        RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                        ItemBox.Text = (reader("ProductName")).ToString
                        AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                    End If

                    If reader("UoM") IsNot DBNull.Value Then
                        UnitCombo.Text = reader("UoM").ToString
                    Else : UnitCombo.Text = ""
                    End If

                    If reader("IGSTRate") IsNot DBNull.Value Then
                        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                        End If
                    End If

                    If reader("PurchasePrice") IsNot DBNull.Value Then
                        PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                    End If

                    ' Quantity is forced to 1 and no discount is applied on this path, so the
                    ' total equals the purchase price.
                    QuantityBox.Text = "1"

                    Dim mult As Decimal = 0

                    If Val(QuantityBox.Text) <= 0 Then
                        TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
                    Else
                        mult = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                        TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
                    End If

                    If My.Forms.DashboardForm.GstCessEnabled = True Then
                        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                            If reader("CessRate") IsNot DBNull.Value Then
                                CessCombo.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If

                    QuantityBox.Focus()
                End If
            End If
        End If

        reader.Close()

        ' Looks for an exact BarcodeId match. TOP 1 with ORDER BY ID DESC picks the newest row
        ' mapping that barcode.
        query = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
        Dim barcodeCmd As New SqlCeCommand(query, sqlconn)
        barcodeCmd.Parameters.AddWithValue("@SearchWord", Trim(CodeBox.Text))
        reader = barcodeCmd.ExecuteReader

        If reader.Read Then
            If reader("ProductId") IsNot DBNull.Value Then
                productId = (reader("ProductId")).ToString

                query = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                reader.Close()
                Dim productCmd As New SqlCeCommand(query, sqlconn)
                productCmd.Parameters.AddWithValue("@Id", productId)
                reader = productCmd.ExecuteReader

                If reader.Read Then
                    If reader("ProductName") IsNot DBNull.Value Then
                        RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                        ItemBox.Text = (reader("ProductName")).ToString
                        AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                    End If

                    If reader("UoM") IsNot DBNull.Value Then
                        UnitCombo.Text = reader("UoM").ToString
                    Else : UnitCombo.Text = ""
                    End If

                    If reader("PurchasePrice") IsNot DBNull.Value Then
                        PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                    End If

                    If reader("IGSTRate") IsNot DBNull.Value Then
                        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                        End If
                    End If

                    ' As in the serial branch, quantity is set to 1 and the total is quantity ×
                    ' price with no discount.
                    QuantityBox.Text = "1"

                    Dim mult As Decimal = 0

                    If Val(QuantityBox.Text) <= 0 Then
                        TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
                    Else
                        mult = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                        TotalPriceBox.Text = AppUtilities.FormatAmount(mult)
                    End If

                    If My.Forms.DashboardForm.GstCessEnabled = True Then
                        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                            If reader("CessRate") IsNot DBNull.Value Then
                                CessCombo.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If

                    QuantityBox.Focus()
                End If
            End If
        Else
            ' With no barcode row, any fields already filled from a serial match stay as they are.
            reader.Close()
            sqlconn.Close()
            Exit Sub
        End If

        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Clearing the serial also fires SerialNoBox.TextChanged, which resets _expiryDate through
    ''' UpdateExpiryLabel.
    ''' </summary>
    Private Sub ClearSerialInput(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialProductComboBox.SelectedIndexChanged
        SerialNoBox.Text = ""
    End Sub

    ''' <summary>
    ''' _expiryDate is reset on every change. It is looked up again only when
    ''' Defaults.ShowUnitColumn is set, a product is chosen and the serial is not blank. The label
    ''' is hidden only when the lookup returns empty; if those conditions fail, the label's
    ''' visibility is left unchanged.
    ''' </summary>
    Private Sub UpdateExpiryLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialNoBox.TextChanged
        _expiryDate = String.Empty

        If Defaults.ShowUnitColumn Then
            If SerialProductComboBox.SelectedIndex > 0 And Trim(SerialNoBox.Text) <> "" Then
                _expiryDate = BillingData.GetSerialExpiryDate(SerialProductComboBox.SelectedValue.ToString, Trim(SerialNoBox.Text))

                If _expiryDate <> String.Empty Then
                    ExpiryDateLabel.Visible = True
                    ExpiryDateLabel.Text = "Expiry : " & Format(CDate(_expiryDate), "dd/MMM/yyyy")
                Else : ExpiryDateLabel.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In decimal mode only digits, control keys and one dot are accepted. A digit is refused once
    ''' length minus the dot's index reaches 4: "1.23" gives 4 − 1 = 3, so a third decimal is
    ''' allowed, but "1.234" gives 5 − 1 = 4, so a fourth is blocked. In whole-number mode, only
    ''' digits and control keys pass.
    ''' </summary>
    Private Sub FilterQuantityKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SerialQtyBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If

            If ((SerialQtyBox.Text.Contains(".")) And (e.KeyChar = ".")) Then
                e.Handled = True
            End If

            If SerialQtyBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (SerialQtyBox.Text.Length - SerialQtyBox.Text.IndexOf(".")) = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single dot. A digit typed after the dot is refused once
    ''' two decimals exist: "5.25" gives 4 − 1 = 3. Digits typed before the dot are still accepted.
    ''' </summary>
    Private Sub FilterCessKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessCombo.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ((CessCombo.Text.Contains(".")) And (e.KeyChar = ".")) Then
            e.Handled = True
        End If

        If CessCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (CessCombo.SelectionStart > CessCombo.Text.IndexOf(".")) AndAlso (CessCombo.Text.Length - CessCombo.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns ".5" into "0.5" when the box loses focus. It acts only when the value is above 0, so
    ''' "." or ".0" are left unchanged.
    ''' </summary>
    Private Sub FixCessLeadingDot(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.Leave
        If Val(CessCombo.Text) > 0 Then
            If Trim(CessCombo.Text).StartsWith(".") Then
                CessCombo.Text = "0" + Trim(CessCombo.Text)
            End If
        End If
    End Sub


    Private Sub FixDiscountLeadingDot(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDiscountBox.Leave
        If Val(ProductDiscountBox.Text) > 0 Then
            If Trim(ProductDiscountBox.Text).StartsWith(".") Then
                ProductDiscountBox.Text = "0" + Trim(ProductDiscountBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the discount box has focus, so clearing or filling it in code does not
    ''' recompute the total. Example: quantity 3, price 40 and discount 12.5 give 120 − 15 = 105.
    ''' Entries above 100 are reset to "100" with the caret moved to the end. That assignment fires
    ''' this handler again while the box is still focused, so the total is recomputed at 0.
    ''' </summary>
    Private Sub RecalculateDiscount(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDiscountBox.TextChanged
        If ProductDiscountBox.Focused Then
            Dim mult As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(mult, 2))
            Else
                mult = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discount As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    discount = mult * Val(ProductDiscountBox.Text) / 100
                End If
                mult = mult - discount

                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(mult, 2))
            End If

            If Val(ProductDiscountBox.Text) > 100 Then
                ProductDiscountBox.Text = "100"
                ProductDiscountBox.Select(ProductDiscountBox.Text.Length, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every change clears the transaction Id box. Cash and any unlisted mode disable it, while the
    ''' other modes enable it with a 20-character limit and a matching label.
    ''' </summary>
    Private Sub PaymentModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PayModeCombo.SelectedIndexChanged
        Select Case PayModeCombo.SelectedItem
            Case Is = "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
            Case Is = "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Text = ""
            Case Is = "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Is = "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Is = "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Is = "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Balance is _totalAmount minus the paid amount. For example, 1500 − 1000 = 500. An empty paid
    ''' box gives Val 0, so the balance shows the full total.
    ''' </summary>
    Private Sub UpdateBalance(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaidAmountBox.TextChanged
        BalanceBox.Text = CDbl(_totalAmount) - Val(PaidAmountBox.Text)
    End Sub

    ''' <summary>
    ''' The shipping amount is refreshed first, so ApplyTaxMode sees the current value. It runs only
    ''' when shipping is ticked.
    ''' </summary>
    Private Sub ShippingTaxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.SelectedIndexChanged
        _shippingAmount = CDec(Val(ShippingAmountBox.Text))
        If ShippingCheckBox.Checked Then
            ApplyTaxMode()
        End If
    End Sub

    Private Sub ShippingTaxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.TextChanged
        _shippingAmount = CDec(Val(ShippingAmountBox.Text))

        ' A tax rate above 100 is reset to "100" with the caret moved to the end. Setting the text
        ' fires this handler again, which re-applies the tax with the capped value.
        If Val(ShippingTaxCombo.Text) > 100 Then
            ShippingTaxCombo.Text = "100"
            ShippingTaxCombo.Select(ShippingTaxCombo.Text.Length, 0)
        End If

        If ShippingCheckBox.Checked Then
            ApplyTaxMode()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same rule as the cess box: digits, control keys and one dot, with at most two
    ''' decimals once the caret is past the dot.
    ''' </summary>
    Private Sub FilterAmountKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PaidAmountBox.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ((PaidAmountBox.Text.Contains(".")) And (e.KeyChar = ".")) Then
            e.Handled = True
        End If

        If PaidAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (PaidAmountBox.SelectionStart > PaidAmountBox.Text.IndexOf(".")) AndAlso (PaidAmountBox.Text.Length - PaidAmountBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub
End Class
