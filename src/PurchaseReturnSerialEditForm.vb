' Edits one serial, part, batch or barcode record attached to a purchase return, using values the
' dashboard form and the purchase return form leave for it. On load, the product list is filled
' from the return's non-deleted particulars, and the StockSerials row whose Id the purchase return
' form holds as selected is loaded. Whenever the product or text changes, the expiry date is
' looked up and cached in a field, which the save then writes. Saving checks rights, required
' fields and serial availability, updates the row in a transaction, and reloads the purchase
' return form's serial grid. One connection field is shared by load, lookup and save, and each of
' them opens and closes it.
Imports System.Data.SqlServerCe

Public Class PurchaseReturnSerialEditForm
    ''' <summary>
    ''' Every method that uses this connection opens it and closes it again, so two of those methods
    ''' must not run while it is open.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    Dim cn As SqlCeConnection = New SqlCeConnection(constr)
    Dim isclosing As Boolean = False
    Dim i As Boolean = False
    ''' <summary>
    ''' An empty string here means "no expiry" and is saved as NULL. Otherwise it holds the date
    ''' text found for the current product and serial.
    ''' </summary>
    Dim expirydt As String = String.Empty

    Private Sub frmproductmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        Add_Serial_formcontrols()

        ' The form only loads data when the dashboard handed over a purchase return. Otherwise it
        ' closes at once.
        If ((My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN")) Then

            fill_combo_purchasereturn(My.Forms.DashboardForm.DocumentNumber)

            'Items Serial 
            Get_Stock_Serial_Details_data(My.Forms.PurchaseReturnForm.SelectedSerialId)

            ' Both branches clear the handoff values, so a later form cannot pick up a stale
            ' document type or number.
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty

        Else
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            Me.Close()

        End If

        ' Any SerialLabel value other than the three listed falls back to the serial number
        ' wording.
        Select Case Defaults.SerialLabel

            Case "Part No"
                Me.Text = "Edit Part Number"
                SerialNoLabel.Text = "Part No."

            Case "Barcode"
                Me.Text = "Edit Barcode"
                SerialNoLabel.Text = "Barcode"

            Case "Batch No"
                Me.Text = "Edit Batch Number"
                SerialNoLabel.Text = "Batch No."

            Case Else
                Me.Text = "Edit Serial Number"
                SerialNoLabel.Text = "Serial No."
        End Select


    End Sub

    Private Sub Add_Serial_formcontrols()

        ' With the unit column hidden, the quantity and expiry controls are hidden and the serial
        ' field moves to the right of the product combo. Save then skips the quantity check.
        If Defaults.ShowUnitColumn = False Then
            ItemNameLabel.Location = New Point(65, 26)
            ProductComboBox.Location = New Point(67, 44)
            ErrorProductPicture.Location = New Point(317, 43)

            SerialNoLabel.Location = New Point(400, 26)
            SerialNoTextBox.Location = New Point(400, 44)
            ErrorSerialNoPicture.Location = New Point(650, 43)

            QuantityLabel.Visible = False
            RequiredMarkLabel.Visible = False

            ExpiryLabel.Visible = False
            QuantityTextBox.Visible = False
            ErrorQtyPicture.Visible = False

        End If


    End Sub

    ''' <summary>
    ''' Joins the return's particulars to product names. A product appears once for each non-deleted
    ''' particular, newest particular first.
    ''' </summary>
    Private Sub fill_combo_purchasereturn(ByVal ReturnTranID As String)

        Dim ds As New DataSet()
        Dim sdp As SqlCeDataAdapter = New SqlCeDataAdapter()
        Dim cmd As SqlCeCommand
        Dim selectquery As String = Nothing

        selectquery = "SELECT PP.ProductId, PM.ProductName FROM PurchaseReturnParticulars PP, "
        selectquery = selectquery & "ProductMaster PM WHERE PP.ProductId = PM.Id and PP.ReturnTranId = @ReturnTranId and PP.Deleted = 0 ORDER BY PP.Id desc"

        cn.Open()

        cmd = New SqlCeCommand(selectquery, cn)
        ' A Nothing return id is passed as an empty string, so the query simply finds no rows.
        cmd.Parameters.AddWithValue("@ReturnTranId", If(ReturnTranID, String.Empty))
        sdp.SelectCommand = cmd
        sdp.Fill(ds)
        sdp.Dispose()
        cmd.Dispose()
        cn.Close()

        ' A placeholder row (ProductId "0", "Select") is put at index 0. Save treats SelectedIndex
        ' 0 as no product chosen.
        Dim dr As DataRow = ds.Tables(0).NewRow
        dr("ProductId") = "0"
        dr("ProductName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)

        ProductComboBox.DataSource = ds.Tables(0)
        ProductComboBox.ValueMember = "ProductId"
        ProductComboBox.DisplayMember = "ProductName"
        ProductComboBox.SelectedIndex = 0

    End Sub

    Private Sub Get_Stock_Serial_Details_data(ByVal Id As String)

        cn.Open()

        Dim Query As String = "Select ProductId, SerialNo from StockSerials where Id = @Id"
        Dim cmd As New SqlCeCommand(Query, cn)
        cmd.Parameters.AddWithValue("Id", Id)
        Dim objReader As SqlCeDataReader = cmd.ExecuteReader

        ' If no StockSerials row matches, the combo stays on "Select" and the serial box stays
        ' empty.
        If objReader.Read = True Then

            If (objReader("ProductId") IsNot DBNull.Value) Then
                ' Setting SelectedValue raises SelectedIndexChanged, so the expiry lookup handler
                ' below runs during load.
                ProductComboBox.SelectedValue = objReader("ProductId")
            End If


            If (objReader("SerialNo") IsNot DBNull.Value) Then
                SerialNoTextBox.Text = objReader("SerialNo").ToString
            End If

            ProductComboBox.Focus()

        End If
        objReader.Close()

        cn.Close()

    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        'Permission
        If Not UserRights.IsAllowed("purchase_return", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Quantity is required only when the unit column is shown. Val returns 0 for text like
        ' "abc", so that input fails the check.
        If Defaults.ShowUnitColumn = False Then
            'Validations
            If (ProductComboBox.SelectedIndex = 0 OrElse Trim(SerialNoTextBox.Text) = "") Then

                ' Each error icon is set on its own, so every missing field is flagged in one
                ' pass. The message box appears only when ConfirmActions is on.
                If ProductComboBox.SelectedIndex = 0 Then
                    ErrorProductPicture.Visible = True
                Else
                    ErrorProductPicture.Visible = False
                End If

                If Trim(SerialNoTextBox.Text) = "" Then
                    ErrorSerialNoPicture.Visible = True
                Else
                    ErrorSerialNoPicture.Visible = False
                End If

                If (My.Forms.DashboardForm.ConfirmActions = True) Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                ErrorProductPicture.Visible = False
                ErrorSerialNoPicture.Visible = False
            End If
        Else
            'Validations
            If (ProductComboBox.SelectedIndex = 0 OrElse Trim(SerialNoTextBox.Text) = "" OrElse Val(QuantityTextBox.Text) <= 0) Then

                If ProductComboBox.SelectedIndex = 0 Then
                    ErrorProductPicture.Visible = True
                Else
                    ErrorProductPicture.Visible = False
                End If

                If Trim(SerialNoTextBox.Text) = "" Then
                    ErrorSerialNoPicture.Visible = True
                Else
                    ErrorSerialNoPicture.Visible = False
                End If

                If Val(QuantityTextBox.Text) <= 0 Then
                    ErrorQtyPicture.Visible = True
                Else
                    ErrorQtyPicture.Visible = False
                End If

                If (My.Forms.DashboardForm.ConfirmActions = True) Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                ErrorProductPicture.Visible = False
                ErrorSerialNoPicture.Visible = False
                ErrorQtyPicture.Visible = False
            End If
        End If

        Dim ProductId As String = ProductComboBox.SelectedValue.ToString
        Dim ProductName As String = CType(ProductComboBox.SelectedItem, DataRowView)("ProductName")
        ' Upper-casing here matches what the LostFocus handler does, so the saved value is the
        ' same whether or not the box lost focus first.
        Dim SerialNo As String = Trim(SerialNoTextBox.Text).ToUpper
        ' Quantity text is read even when the quantity box is hidden. If it is empty, Qty is
        ' written as NULL below.
        Dim SerialQty As String = Trim(QuantityTextBox.Text)

        'Duplicate serial no
        Dim result As Boolean = DatabaseChecks.IsSerialAvailable(ProductId, SerialNo, "PURCHASE RETURN")
        If Not result Then
            MessageBox.Show("Oops!! This serial number either already exist in Purchase Return or never entered in purchase stock.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Update Confirmation
        If My.Forms.DashboardForm.ConfirmActions Then
            ' The lower-cased label becomes part of the question, for example "Are you sure to
            ' update batch no.?".
            If (MessageBox.Show(String.Format("Are you sure to update " & SerialNoLabel.Text.ToLower & "?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                Exit Sub
            End If
        End If

        cn.Open()
        ' The transaction is begun on the shared connection that was just opened. Commit, or
        ' rollback on error, happens before the connection is closed.
        Dim SerialUpdatetrans As SqlCeTransaction = cn.BeginTransaction

        Dim qr As String = String.Empty
        qr = qr & "UPDATE StockSerials SET ProductId = @ProductId, SerialNo = @SerialNo, ExpiryDate = @ExpiryDate, Qty = @Qty, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
        qr = qr & " WHERE Id = @Id"

        Using updatecmd As New SqlCeCommand
            With updatecmd
                .Transaction = SerialUpdatetrans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = qr
                ' The same Id used to load the form picks the row to update.
                .Parameters.AddWithValue("@Id", My.Forms.PurchaseReturnForm.SelectedSerialId)
                .Parameters.AddWithValue("@ProductId", ProductId)
                .Parameters.AddWithValue("@SerialNo", SerialNo)

                ' expirydt comes from the last TextChanged or SelectedIndexChanged lookup. It is
                ' converted with CType, so it must be text that parses as a date.
                If expirydt = String.Empty Then
                    .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                Else
                    .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CType(expirydt, Date)
                End If

                If SerialQty = String.Empty Then
                    .Parameters.AddWithValue("@Qty", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@Qty", SerialQty)
                End If


                ' The update columns are filled from CompanyName and the current local time.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            ' If ExecuteNonQuery throws, a rollback is tried. If the rollback also throws, its
            ' error is logged instead and the method exits. Either way, the connection is closed
            ' and the user is told to try again.
            Try
                updatecmd.ExecuteNonQuery()

            Catch ex As Exception
                Try
                    SerialUpdatetrans.Rollback()
                Catch ex2 As Exception
                    SerialUpdatetrans.Dispose()
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    Dim logmessage As String = ex2.ToString
                    DatabaseLogging.LogEvent(logmessage.Substring(0, 250), "Error", "Purchase R Serial Edit RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim logadd As String = ex.ToString
                DatabaseLogging.LogEvent(logadd.Substring(0, 250), "Error", "Purchase R Serial Edit")
                Exit Sub
            End Try

        End Using

        ' Reached only after a successful update. Immediate mode makes SQL Server Compact flush
        ' the commit to disk before returning.
        SerialUpdatetrans.Commit(CommitMode.Immediate)

        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        ' Reloads the parent grid so it shows the edited values before this form closes.
        My.Forms.PurchaseReturnForm.LoadSerialGrid()

        MessageBox.Show(String.Format(SerialNoLabel.Text & " Successfully Updated", ProductName, SerialNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        DatabaseLogging.LogEvent(String.Format("Serial record successfully updated", ProductName, SerialNo), "User", "Purchase Return Serial Edit")

        My.Forms.PurchaseReturnForm.Focus()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape closes the form. Ctrl+S runs the same path as clicking Save.
    ''' </summary>
    Private Sub frmeditproductpurchasereturnserial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

            'Save
            SaveButton.PerformClick()
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Enter in the product combo moves to the serial box. Enter there saves, so the form can be
    ''' completed from the keyboard.
    ''' </summary>
    Private Sub cmbserialproduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProductComboBox.KeyDown

        If e.KeyCode = Keys.Enter Then

            SerialNoTextBox.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub txtserialno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialNoTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets the closing flag and hands focus back to the purchase return form, so closing this
    ''' child does not leave focus elsewhere.
    ''' </summary>
    Private Sub frmeditproductmaster_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'To close child form from Keydown(enter) without closing parent form
        isclosing = True
        My.Forms.PurchaseReturnForm.Focus()
    End Sub

    Private Sub txtbarcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialNoTextBox.LostFocus

        SerialNoTextBox.Text = Trim(SerialNoTextBox.Text).ToUpper

    End Sub

    ''' <summary>
    ''' One handler serves both serial text changes and product changes. The cached expiry is
    ''' cleared first, so a stale date is never saved for a new product or serial.
    ''' </summary>
    Private Sub txtbarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialNoTextBox.TextChanged, ProductComboBox.SelectedIndexChanged

        expirydt = String.Empty

        If Defaults.ShowUnitColumn Then

            ' The lookup runs only when the unit column is shown, a real product is chosen (index
            ' above 0) and the serial is not blank. Otherwise ExpiryLabel keeps its previous
            ' state, while expirydt stays empty.
            If ProductComboBox.SelectedIndex > 0 And Trim(SerialNoTextBox.Text) <> "" Then

                expirydt = BillingData.GetSerialExpiryDate(ProductComboBox.SelectedValue.ToString, Trim(SerialNoTextBox.Text))

                If expirydt <> String.Empty Then
                    ExpiryLabel.Visible = True
                    ' The label shows the date in dd/MMM/yyyy format.
                    ExpiryLabel.Text = "Expiry : " & Format(CType(expirydt, Date), "dd/MMM/yyyy")
                Else
                    ExpiryLabel.Visible = False
                End If

            End If

        End If

    End Sub

    Private Sub QuantityTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantityTextBox.KeyPress

        ' In decimal mode, only digits, control keys and a single dot are allowed. A second dot is
        ' rejected.
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If

            If (QuantityTextBox.Text.Contains(".") And e.KeyChar = ".") Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                ' Decimals are counted from the whole text, not the caret position. For "12.345"
                ' that is 6 - (2 + 1) = 3, so any further digit is refused, even one typed before
                ' the dot.
                Dim RateDecimalCount As Integer = QuantityTextBox.Text.Length - (QuantityTextBox.Text.IndexOf(".") + 1)
                If RateDecimalCount = 3 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If

        Else
            ' In whole-number mode, only digits and control keys such as Backspace get through.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If

    End Sub

End Class
