''' <summary>
''' Edits one existing serial, part, barcode or batch record in StockSerials that belongs to a
''' purchase, using the record id held by PurchaseEntryForm.EdiId. On load it fills the product list
''' from that purchase's lines, then loads the record into the form fields. It only proceeds while
''' DashboardForm.DocumentType is "PURCHASE", and clears that handoff right away. Second and third
''' sale prices, quantity and expiry date have no boxes of their own: they live in form fields and
''' are changed through the catalog and expiry dialogs. Saving runs a single UPDATE in a
''' transaction, then reloads PurchaseEntryForm's serial list and sets its isSrlSave flag.
''' </summary>
Public Class SerialEditForm

#Region "Variable Declaration"

    Dim connectionstring As String = BillingData.GetConnectionString()
    Dim cn As New SqlServerCe.SqlCeConnection(connectionstring)
    ''' <summary>
    ''' Set to True when the form closes; nothing shown here reads it.
    ''' </summary>
    Dim isviewclose As Boolean = False
    Dim isstockoverload As Boolean = False
    Dim ispricechangeconfirm As Boolean = False
    Dim newsaleprice2 As String = String.Empty
    Dim newsaleprice3 As String = String.Empty
    ''' <summary>
    ''' Expiry date held as text in the current culture's date format and parsed back with CDate
    ''' wherever it is used. An empty string means no expiry date, which is saved as NULL.
    ''' </summary>
    Dim newexpirydate As String = String.Empty
    Dim newquantity As String = String.Empty
    ''' <summary>
    ''' Expiry date already on record for this product and batch. Save compares it with
    ''' newexpirydate, so a batch keeps the date it already has.
    ''' </summary>
    Dim oldexpirydate As String = String.Empty
    Dim isloading As Boolean = True
#End Region


    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Load Function"

    Private Sub SerialEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Me.SuspendLayout()

        MrpCurrencyLabel.Text = Defaults.CurrencySymbol
        SalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
        MinPriceCurrencyLabel.Text = Defaults.CurrencySymbol

        If My.Forms.DashboardForm.UsePriceCategory Then
            SalePriceBox.Width = 145
            CatalogButton.Visible = True
        End If

        If Defaults.ShowUnitColumn = True Then
            ExpiryButton.Visible = True
            ExpiryButton.Text = "Set Expiry Date"
        End If

        ' The dashboard's DocumentType and DocumentNumber are a one-shot handoff and are cleared
        ' in both branches, so whoever opens this form must set them again every time.
        ' FillProducts must run before FillDetails, because FillDetails selects the product by
        ' value in the combo that FillProducts binds.
        If My.Forms.DashboardForm.DocumentType = "PURCHASE" Then
            FillProducts(My.Forms.DashboardForm.DocumentNumber)
            FillDetails(My.Forms.PurchaseEntryForm.EdiId)
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty
        Else
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            ' Without a purchase context there is no record to edit, so the form closes. The
            ' header and label setup below still runs on the closing instance.
            Me.Close()
        End If

        Select Case Defaults.SerialLabel
            Case "Part No"
                Me.Text = "Edit Part Number"
                SerialNoLabelText.Text = "Part No."
            Case "Barcode"
                Me.Text = "Edit Barcode"
                SerialNoLabelText.Text = "Barcode"
            Case "Batch No"
                Me.Text = "Edit Batch Number"
                SerialNoLabelText.Text = "Batch No."
            Case Else
                Me.Text = "Edit Serial Number"
                SerialNoLabelText.Text = "Serial No."
        End Select

        ' IMEI boxes are shown only for the plain "Serial No" label with tracking turned on. The
        ' save still writes whatever they hold, which is NULL when they are empty.
        If Defaults.SerialLabel = "Serial No" AndAlso My.Forms.DashboardForm.ImeiTrackingEnabled Then
            Imei1Label.Visible = True
            Imei2Label.Visible = True
            Imei1Box.Visible = True
            Imei2Box.Visible = True
        End If

        Me.ResumeLayout()

    End Sub

#End Region

#Region "Fill Details"

    ''' <summary>
    ''' Lists only products that appear on non-deleted lines of the given purchase, newest line
    ''' first, so the edited record can only move to a product on the same bill.
    ''' </summary>
    Private Sub FillProducts(purchaseid As String)
        Dim da As New SqlServerCe.SqlCeDataAdapter()
        Dim dtproduct As SqlServerCe.SqlCeCommand
        Dim ds As New DataSet

        Dim str As String = Nothing
        str = "SELECT PP.ProductId, PM.ProductName FROM PurchaseParticulars PP, ProductMaster PM WHERE PP.ProductId = PM.Id and PP.PurchaseTranId = @PurchaseTranId and PP.Deleted = 0 ORDER BY PP.Id desc"

        cn.Open()
        dtproduct = New SqlServerCe.SqlCeCommand(str, cn)
        dtproduct.Parameters.AddWithValue("@PurchaseTranId", purchaseid)
        da.SelectCommand = dtproduct
        da.Fill(ds)
        da.Dispose()
        dtproduct.Dispose()
        cn.Close()

        ' The placeholder row with ProductId "0" sits at index 0. Save treats index 0 as "no
        ' product chosen", and SerialNoBox_TextChanged skips its expiry lookup while it is
        ' selected.
        Dim dr As DataRow = ds.Tables(0).NewRow
        dr("ProductId") = "0"
        dr("ProductName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)

        ProductCombo.DataSource = ds.Tables(0)
        ProductCombo.ValueMember = "ProductId"
        ProductCombo.DisplayMember = "ProductName"
        ProductCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads one StockSerials row by id. Any NULL column leaves the matching control or field at
    ''' its default, and if no row matches, the form stays blank with the "Select" product.
    ''' </summary>
    Private Sub FillDetails(serialid As String)

        cn.Open()

        Dim qr As String
        qr = "Select ProductId, SerialNo, MRP, MinSalePrice, SalePrice, SalePrice2, SalePrice3, ExpiryDate, Qty, IMEI1, IMEI2 from StockSerials where Id = @Id"
        Dim cm As New SqlServerCe.SqlCeCommand(qr, cn)
        cm.Parameters.AddWithValue("Id", serialid)
        Dim data As SqlServerCe.SqlCeDataReader = cm.ExecuteReader()

        If data.Read() Then
            If data("ProductId") IsNot DBNull.Value Then ProductCombo.SelectedValue = data("ProductId")
            ' Setting this text raises SerialNoBox_TextChanged. When the unit column is on, that
            ' handler can look up and set both expiry fields. The ExpiryDate block below then
            ' replaces them with this record's own value.
            If data("SerialNo") IsNot DBNull.Value Then SerialNoBox.Text = data("SerialNo").ToString
            If data("MRP") IsNot DBNull.Value Then MrpBox.Text = AppUtilities.FormatAmount(CDec(data("MRP")))
            If data("MinSalePrice") IsNot DBNull.Value Then MinSalePriceBox.Text = AppUtilities.FormatAmount(CDec(data("MinSalePrice")))
            If data("SalePrice") IsNot DBNull.Value Then SalePriceBox.Text = AppUtilities.FormatAmount(CDec(data("SalePrice")))
            If data("SalePrice2") IsNot DBNull.Value Then newsaleprice2 = AppUtilities.FormatAmount(CDec(data("SalePrice2")))
            If data("SalePrice3") IsNot DBNull.Value Then newsaleprice3 = AppUtilities.FormatAmount(CDec(data("SalePrice3")))
            If data("Qty") IsNot DBNull.Value Then newquantity = AppUtilities.FormatAmount(CDec(data("Qty").ToString))

            If data("ExpiryDate") IsNot DBNull.Value Then
                ExpiryPicker.Value = CDate(data("ExpiryDate"))
                ' newexpirydate and oldexpirydate start equal, so Save accepts the stored date
                ' unless the user picks a different one.
                newexpirydate = ExpiryPicker.Value.Date.ToString
                oldexpirydate = newexpirydate
                ExpiryButton.Text = "Expiry : " & Format(CDate(newexpirydate), "dd/MMM/yyyy")
            End If

            If data("IMEI1") IsNot DBNull.Value Then Imei1Box.Text = data("IMEI1").ToString
            If data("IMEI2") IsNot DBNull.Value Then Imei2Box.Text = data("IMEI2").ToString

            ProductCombo.Focus()
        End If

        data.Close()
        cn.Close()
        ' Set once the record is in the controls; nothing shown here reads it.
        isloading = False
    End Sub

#End Region

#Region "Save Function"

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If Not UserRights.IsAllowed("purchase_bill", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Both error labels are updated together, so a field fixed since the last attempt loses
        ' its marker. The warning box appears only when the dashboard asks for confirmations;
        ' otherwise only the labels show the problem.
        If ProductCombo.SelectedIndex = 0 OrElse Trim(SerialNoBox.Text) = "" Then
            If ProductCombo.SelectedIndex = 0 Then ProductError.Visible = True Else ProductError.Visible = False
            If Trim(SerialNoBox.Text) = "" Then SerialNoError.Visible = True Else SerialNoError.Visible = False
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        ProductError.Visible = False
        SerialNoError.Visible = False

        Dim productid As String = ProductCombo.SelectedValue.ToString
        ' The selected item is a DataRowView because the combo is bound to the DataTable built in
        ' FillProducts.
        Dim productname As String = CStr(CType(Me.ProductCombo.SelectedItem, DataRowView).Item("ProductName"))

        Dim serialno As String = Trim(SerialNoBox.Text).ToUpper
        Dim saleprice As String = Trim(SalePriceBox.Text)
        Dim minsaleprice As String = Trim(MinSalePriceBox.Text)
        Dim mrp As String = Trim(MrpBox.Text)
        Dim imei1 As String = Trim(Imei1Box.Text.ToUpper())
        Dim imei2 As String = Trim(Imei2Box.Text.ToUpper())

        ' Stops a batch from getting a second expiry date. For example, if the record holds
        ' 05/Jan/2025 and the dialog sets 10/Jan/2025, the dates differ and the save is refused,
        ' naming the old date. Clearing the date through the dialog's Ignore result empties
        ' newexpirydate, so this check no longer applies.
        If newexpirydate <> String.Empty And oldexpirydate <> String.Empty Then
            If CDate(newexpirydate) <> CDate(oldexpirydate) Then
                MessageBox.Show("Selected expiry date is different from previously entered date '" + Format(CDate(oldexpirydate), "dd-MMM-yyyy") + "' for this batch number!! Please correct the issue.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim message As String = String.Empty

        Select Case Defaults.SerialLabel
            Case "Part No"
                message = String.Format("Are you sure to update part number?", String.Empty)
            Case "Barcode"
                message = String.Format("Are you sure to update barcode?", String.Empty)
            Case "Batch No"
                ' With the unit column on, a batch missing either its expiry date or its quantity
                ' gets the stronger "without entering its expiry date" prompt.
                If Defaults.ShowUnitColumn = True Then
                    If newexpirydate = String.Empty OrElse newquantity = String.Empty Then
                        message = String.Format("Are you sure to update Batch No. '{0}' of '{1}' without entering its expiry date?", serialno, productname)
                    Else
                        message = String.Format("Are you sure to update Batch No. '{0}' of '{1}'?", serialno, productname)
                    End If
                Else
                    message = String.Format("Are you sure to update Batch No. '{0}' of '{1}'?", serialno, productname)
                End If
            ' The lower-cased label text goes into the prompt, e.g. "Serial No." becomes "are you
            ' sure to update serial no.?".
            Case Else : message = String.Format("Are you sure to update " + SerialNoLabelText.Text.ToLower + "?", String.Empty)
        End Select

        ' When ConfirmActions is off, the dialog is skipped and the update runs at once. Otherwise
        ' any answer except No continues.
        If Not My.Forms.DashboardForm.ConfirmActions OrElse MessageBox.Show(message, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
            cn.Open()
            Dim tr As SqlServerCe.SqlCeTransaction = cn.BeginTransaction()

            Dim query As String = String.Empty

            query += "UPDATE StockSerials SET ProductId = @ProductId, SerialNo = @SerialNo, MinSalePrice = @MinSalePrice, MRP = @MRP, SalePrice = @SalePrice, SalePrice2 = @SalePrice2, SalePrice3 = @SalePrice3, ExpiryDate = @ExpiryDate, Qty = @Qty, IMEI1 = @IMEI1, IMEI2 = @IMEI2, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
            query += " WHERE Id = @Id"

            Using cmd As New SqlServerCe.SqlCeCommand
                With cmd
                    .Transaction = tr
                    .Connection = cn
                    .CommandType = System.Data.CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Id", My.Forms.PurchaseEntryForm.EdiId)
                    .Parameters.AddWithValue("@ProductId", productid)
                    .Parameters.AddWithValue("@SerialNo", serialno)

                    ' Each optional text value that is blank is written as NULL rather than as an
                    ' empty string. Prices, MRP and quantity are otherwise passed as the trimmed
                    ' text.
                    If saleprice = "" Then .Parameters.AddWithValue("@SalePrice", DBNull.Value) Else .Parameters.AddWithValue("@SalePrice", saleprice)
                    If newsaleprice2 = "" Then .Parameters.AddWithValue("@SalePrice2", DBNull.Value) Else .Parameters.AddWithValue("@SalePrice2", newsaleprice2)
                    If newsaleprice3 = "" Then .Parameters.AddWithValue("@SalePrice3", DBNull.Value) Else .Parameters.AddWithValue("@SalePrice3", newsaleprice3)
                    If minsaleprice = "" Then .Parameters.AddWithValue("@MinSalePrice", DBNull.Value) Else .Parameters.AddWithValue("@MinSalePrice", minsaleprice)
                    If mrp = "" Then .Parameters.AddWithValue("@MRP", DBNull.Value) Else .Parameters.AddWithValue("@MRP", mrp)
                    If newquantity = String.Empty Then .Parameters.AddWithValue("@Qty", DBNull.Value) Else .Parameters.AddWithValue("@Qty", newquantity)

                    ' Expiry is sent as a typed DateTime parameter, parsed from the
                    ' culture-formatted text held in newexpirydate.
                    If newexpirydate = String.Empty Then .Parameters.AddWithValue("@ExpiryDate", DBNull.Value) Else .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(newexpirydate)

                    If imei1 = String.Empty Then .Parameters.AddWithValue("@IMEI1", DBNull.Value) Else .Parameters.AddWithValue("@IMEI1", imei1)
                    If imei2 = String.Empty Then .Parameters.AddWithValue("@IMEI2", DBNull.Value) Else .Parameters.AddWithValue("@IMEI2", imei2)

                    ' The audit columns UpdatedBy and UpdatedOn take the company name and the
                    ' local time of the save.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' The rollback sits in its own Try. If the rollback fails too, that second
                    ' error is logged and the method returns at once, without the close and
                    ' original-error logging below.
                    Try
                        tr.Rollback()
                    Catch rollbackex As Exception
                        DatabaseLogging.LogEvent(rollbackex.ToString.Substring(0, 250), "Error", "Purchase Serial Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Serial Edit")
                    Exit Sub
                End Try
            End Using

            ' The commit runs only after ExecuteNonQuery succeeded; every failure path above has
            ' already left the method.
            tr.Commit(SqlServerCe.CommitMode.Immediate)

            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

            ' Refreshes the purchase screen's serial list from the database so it shows the
            ' committed values, then flags it that a serial was saved.
            My.Forms.PurchaseEntryForm.LoadSerials()
            My.Forms.PurchaseEntryForm.isSrlSave = True
            Select Case Defaults.SerialLabel
                Case "Part No"
                    ' The format strings have no placeholders, so the product name and serial
                    ' number passed in do not appear in the message.
                    message = String.Format("Part Number Successfully Updated", productname, serialno)
                Case "Barcode"
                    message = String.Format("Barcode Successfully Updated", productname, serialno)
                Case "Batch No"
                    message = String.Format("Batch Number Successfully Updated", productname, serialno)
                Case Else : message = String.Format("Serial Number Successfully Updated", productname, serialno)
            End Select
            MessageBox.Show(message, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(message, "User", "Purchase Serial Save")
            My.Forms.PurchaseEntryForm.Focus()
            Me.Close()
        End If
    End Sub

#End Region

#Region "All Key Events"

    Private Sub SerialEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Close Form"

    Private Sub SerialEditForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        isviewclose = True
        ' Focus returns to the purchase screen on every close, whether the user saved, cancelled
        ' or pressed Escape.
        My.Forms.PurchaseEntryForm.Focus()
    End Sub

#End Region

#Region "Change Event"

    Private Sub SerialNoBox_LostFocus(sender As Object, e As EventArgs) Handles SerialNoBox.LostFocus
        SerialNoBox.Text = SerialNoBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Lets through digits, control keys such as Backspace, and '.'. A second '.' is refused unless
    ''' the selected text already holds the dot being replaced. A digit typed after the dot is
    ''' refused once two decimals exist: for "12.34", IndexOf(".") is 2 and the length is 5, so 5 -
    ''' 2 = 3 blocks a third decimal. Typing before the dot, or over a selection, is still allowed.
    ''' </summary>
    Private Sub MinSalePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If MinSalePriceBox.Text.Contains(".") AndAlso e.KeyChar = "." AndAlso Not MinSalePriceBox.SelectedText.Contains(".") Then e.Handled = True
        If MinSalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MinSalePriceBox.SelectionLength = 0 AndAlso MinSalePriceBox.SelectionStart > MinSalePriceBox.Text.IndexOf(".") AndAlso (MinSalePriceBox.Text.Length - MinSalePriceBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same rule as MinSalePriceBox: digits, control keys and one '.', with at most two decimals.
    ''' </summary>
    Private Sub MrpBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If MrpBox.Text.Contains(".") AndAlso e.KeyChar = "." AndAlso Not MrpBox.SelectedText.Contains(".") Then e.Handled = True
        If MrpBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpBox.SelectionLength = 0 AndAlso MrpBox.SelectionStart > MrpBox.Text.IndexOf(".") AndAlso (MrpBox.Text.Length - MrpBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same rule as MinSalePriceBox: digits, control keys and one '.', with at most two decimals.
    ''' </summary>
    Private Sub SalePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If SalePriceBox.Text.Contains(".") AndAlso e.KeyChar = "." AndAlso Not SalePriceBox.SelectedText.Contains(".") Then e.Handled = True
        If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceBox.SelectionLength = 0 AndAlso SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") AndAlso (SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    Private Sub ExpiryButton_Click(sender As Object, e As EventArgs) Handles ExpiryButton.Click

        ' The dialog opens with the current expiry and quantity. When no date is set, its picker
        ' keeps whatever default it opens with.
        Dim frm As New SetExpiryDateForm
        If newexpirydate <> String.Empty Then
            frm.PrintedDatePicker.Value = CDate(newexpirydate)
        End If
        frm.QuantityBox.Text = newquantity

        Dim result As DialogResult = frm.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            If frm.ExpiryDateRadio.Checked = True Then
                ' An exact date is stored as a long date string; the period branch below stores
                ' CStr of a Date. Both read back through CDate in the same culture.
                newexpirydate = frm.PrintedDatePicker.Value.Date.ToLongDateString
            Else
                ' A relative expiry adds the typed amount to the printed date. For example,
                ' printed 15/Jan/2025 with "6" and a "Month" period gives 15/Jul/2025. Val turns
                ' non-numeric text into 0, which leaves the printed date unchanged. Each unit is
                ' checked separately, so a period text holding two unit words would take the last
                ' matching one.
                If frm.ExpirePeriodTypeBox.SelectedItem.Contains("Day") = True Then
                    newexpirydate = CStr(frm.PrintedDatePicker.Value.Date.AddDays(Val(frm.ExpireAfterTextBox.Text)))
                End If
                If frm.ExpirePeriodTypeBox.SelectedItem.Contains("Month") = True Then
                    newexpirydate = CStr(frm.PrintedDatePicker.Value.Date.AddMonths(CInt(Val(frm.ExpireAfterTextBox.Text))))
                End If
                If frm.ExpirePeriodTypeBox.SelectedItem.Contains("Year") = True Then
                    newexpirydate = CStr(frm.PrintedDatePicker.Value.Date.AddYears(CInt(Val(frm.ExpireAfterTextBox.Text))))
                End If
            End If
            ' Val keeps only the leading number, so "12abc" becomes "12" and empty text becomes
            ' "0". This means a quantity is always stored after an OK.
            newquantity = CStr(Val(frm.QuantityBox.Text))
            ExpiryButton.Text = "Expiry : " & Format(CDate(newexpirydate), "dd/MMM/yyyy")
        ElseIf result = Windows.Forms.DialogResult.Ignore Then
            newexpirydate = String.Empty
            ExpiryButton.Text = "Set Expiry Date"
        End If

    End Sub

    ''' <summary>
    ''' Runs on every change to the text, including the one FillDetails makes, and queries the
    ''' database each time. When the chosen product already has an expiry for this batch text, that
    ''' date becomes both the shown and the locked value, so Save will refuse a different date. When
    ''' no date is found, both fields are cleared.
    ''' </summary>
    Private Sub SerialNoBox_TextChanged(sender As Object, e As EventArgs) Handles SerialNoBox.TextChanged
        If Defaults.ShowUnitColumn = True Then
            If ProductCombo.SelectedIndex > 0 And Trim(SerialNoBox.Text) <> "" Then

                Dim expirydate As String = BillingData.GetSerialExpiryDate(ProductCombo.SelectedValue.ToString, Trim(SerialNoBox.Text))

                If expirydate <> String.Empty Then
                    ExpiryButton.Text = "Expiry : " & Format(CDate(expirydate), "dd/MMM/yyyy")
                    newexpirydate = expirydate
                    oldexpirydate = newexpirydate
                Else
                    ExpiryButton.Text = "Set Expiry Date"
                    newexpirydate = String.Empty
                    oldexpirydate = String.Empty
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Second and third sale prices round-trip through the catalog dialog because the form has no
    ''' boxes for them. Values change only on OK.
    ''' </summary>
    Private Sub CatalogButton_Click(sender As Object, e As EventArgs) Handles CatalogButton.Click
        Dim frm As New PriceCatalogForm
        frm.SalePriceBox.Text = Trim(SalePriceBox.Text)
        frm.SalePrice2Box.Text = newsaleprice2
        frm.SalePrice3Box.Text = newsaleprice3
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SalePriceBox.Text = frm.SalePriceBox.Text
            newsaleprice2 = frm.SalePrice2Box.Text
            newsaleprice3 = frm.SalePrice3Box.Text
        End If
        SalePriceBox.Focus()
    End Sub

    Private Sub SerialFocusLabel_Click(sender As Object, e As EventArgs) Handles SerialFocusLabel.Click
        SerialNoBox.Focus()
    End Sub

    ''' <summary>
    ''' Matches the normalisation Save applies, so the box shows the value that will be stored.
    ''' </summary>
    Private Sub Imei1Box_Leave(sender As Object, e As EventArgs) Handles Imei1Box.Leave
        Imei1Box.Text = Trim(Imei1Box.Text.ToUpper)
    End Sub

    Private Sub Imei2Box_Leave(sender As Object, e As EventArgs) Handles Imei2Box.Leave
        Imei2Box.Text = Trim(Imei2Box.Text.ToUpper)
    End Sub

#End Region

End Class
