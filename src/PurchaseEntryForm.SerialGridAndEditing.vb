' Keeps the list of serial numbers, tags or batch entries recorded against one purchase document.
' LoadSerials queries StockSerials joined to ProductMaster for this document and binds the rows to
' the grid. It also builds the optional columns once, lays the columns out for the active settings
' and refreshes the added-versus-purchased count. Clicking a row, double-clicking it or pressing
' Enter or Delete stores the row's values in EdiId, InvoiceNumber and EditModelNo, which the edit
' dialog and the delete handler then use. Deleting marks the row as deleted inside a transaction
' and then calls LoadSerials again. That reload keeps AddedQuantity current for the Enter-key
' limit check that runs before SavePurchaseSerial.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseEntryForm
    Inherits Form

    Friend EdiId As String
    ''' <summary>
    ''' Value of the row's fourth cell, captured with EdiId. It appears in the delete confirmation
    ''' and success messages.
    ''' </summary>
    Dim EditModelNo As String
    ''' <summary>
    ''' Set to True after a delete succeeds, once the grid has been reloaded.
    ''' </summary>
    Friend UpdateSNo As Boolean
    ''' <summary>
    ''' Goes True after LoadSerials first adds the optional columns. Later reloads then skip column
    ''' creation, so a setting changed after that first load adds no new columns.
    ''' </summary>
    Dim IsGridLoad As Boolean
    ''' <summary>
    ''' Result of the most recent LoadSerials query. It is both the grid's DataSource and the table
    ''' that AddedQuantity is computed from.
    ''' </summary>
    Dim Pdt As DataTable

#Region "Load Sales Data GridView"
    ''' <summary>
    ''' Chooses a query from three settings, fills a new table, adds the optional columns on the
    ''' first call only, then binds the table and sets display order and widths. It ends by updating
    ''' the empty-state image and the added-quantity label.
    ''' </summary>
    Public Sub LoadSerials()
        ' Base query. Soft-deleted rows (Deleted = 0 filter) are left out, and the highest Id
        ' comes first, so the newest entries sit at the top.
        Dim Sql As String = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.SalePrice, SS.MinSalePrice, SS.MRP from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        ' Exactly one of the five branches below can match, and each adds expiry/qty, extra price
        ' levels or IMEI columns. A combination none of them covers, such as unit column and IMEI
        ' tracking both on, keeps the base query.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            Sql = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.SalePrice, SS.MinSalePrice, SS.MRP, SS.ExpiryDate, SS.Qty from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            Sql = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            Sql = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP, SS.ExpiryDate, SS.Qty from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
            Sql = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.IMEI1, SS.IMEI2, SS.SalePrice, SS.MinSalePrice, SS.MRP from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
            Sql = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.IMEI1, SS.IMEI2, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If
        ' Using blocks dispose the command and connection even if Fill throws. Fill opens and
        ' closes the connection on its own.
        Using mainCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(Sql, mainCon)
                With cmd
                    ' ItemCode serves as the account id, and the type is fixed to "PURCHASE", so
                    ' only serials belonging to this purchase document are returned.
                    .Parameters.AddWithValue("AccountId", ItemCode)
                    .Parameters.AddWithValue("AccountType", "PURCHASE")
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table is built on every call, so rebinding replaces the old rows
                    ' instead of appending to them.
                    Pdt = New DataTable
                    da.Fill(Pdt)
                End Using
            End Using
        End Using
        ' One-time column set-up. The columns are unbound text columns whose DataPropertyName
        ' links them to result columns of the same name.
        If IsGridLoad = False Then
            ' Price-category mode adds level 2 and level 3 price columns. Both scroll bars are
            ' turned on because the grid becomes wider than its area.
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                SerialsGrid.ScrollBars = ScrollBars.Both
                ' With no custom name for level 2 the header reads "Sale Price 2". Otherwise it is
                ' the configured name followed by " Price".
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    If Not SerialsGrid.Columns.Contains("Sale Price 2") Then
                        Dim SalePrice2 As New DataGridViewTextBoxColumn
                        SalePrice2.DataPropertyName = "SalePrice2"
                        SalePrice2.HeaderText = "Sale Price 2"
                        SalePrice2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        SalePrice2.Width = 125
                        SalePrice2.Name = "colsaleprice2"
                        SerialsGrid.Columns.Add(SalePrice2)
                    End If
                Else
                    If Not SerialsGrid.Columns.Contains(My.Forms.DashboardForm.PriceLevel2Name) Then
                        Dim SalePrice2 As New DataGridViewTextBoxColumn
                        SalePrice2.DataPropertyName = "SalePrice2"
                        SalePrice2.HeaderText = My.Forms.DashboardForm.PriceLevel2Name + " Price"
                        SalePrice2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        SalePrice2.Width = 125
                        SalePrice2.Name = "colsaleprice2"
                        SerialsGrid.Columns.Add(SalePrice2)
                    End If
                End If

                ' Level 3 follows the same naming rule as level 2 and binds to SalePrice3.
                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    If Not SerialsGrid.Columns.Contains("Sale Price 3") Then
                        Dim SalePrice3 As New DataGridViewTextBoxColumn
                        SalePrice3.DataPropertyName = "SalePrice3"
                        SalePrice3.HeaderText = "Sale Price 3"
                        SalePrice3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        SalePrice3.Width = 125
                        SalePrice3.Name = "colsaleprice3"
                        SerialsGrid.Columns.Add(SalePrice3)
                    End If
                Else
                    If Not SerialsGrid.Columns.Contains(My.Forms.DashboardForm.PriceLevel3Name) Then
                        Dim SalePrice3 As New DataGridViewTextBoxColumn
                        SalePrice3.DataPropertyName = "SalePrice3"
                        SalePrice3.HeaderText = My.Forms.DashboardForm.PriceLevel3Name + " Price"
                        SalePrice3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        SalePrice3.Width = 125
                        SalePrice3.Name = "colsaleprice3"
                        SerialsGrid.Columns.Add(SalePrice3)
                    End If
                End If
            End If

            ' The unit column setting adds Expiry Date and Quantity columns. These bind to
            ' ExpiryDate and Qty, which only the unit-column queries return.
            If Defaults.ShowUnitColumn = True Then

                SerialsGrid.ScrollBars = ScrollBars.Both
                If Not SerialsGrid.Columns.Contains("Expiry Date") Then
                    Dim ExpDate As New DataGridViewTextBoxColumn
                    ExpDate.DataPropertyName = "ExpiryDate"
                    ExpDate.HeaderText = "Expriy Date"
                    ExpDate.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    ExpDate.Width = 125
                    ExpDate.Name = "colexpirydate"
                    ' Shows the date as a two-digit day, the abbreviated month name and a
                    ' four-digit year, separated by hyphens.
                    ExpDate.DefaultCellStyle.Format = "dd-MMM-yyyy"
                    SerialsGrid.Columns.Add(ExpDate)
                End If
                If Not SerialsGrid.Columns.Contains("Quantity") Then
                    Dim Qty As New DataGridViewTextBoxColumn
                    Qty.DataPropertyName = "Qty"
                    Qty.HeaderText = "Quantity"
                    Qty.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    Qty.Width = 125
                    Qty.Name = "colexpiryqty"
                    SerialsGrid.Columns.Add(Qty)
                End If

            End If

            ' IMEI columns are added only when the serial label is exactly "Serial No" and IMEI
            ' tracking is enabled. Other labels such as "Batch No" never get them.
            If Defaults.SerialLabel = "Serial No" Then
                If My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
                    If Not SerialsGrid.Columns.Contains("IMEI1") Then
                        Dim IMEI1 As New DataGridViewTextBoxColumn
                        IMEI1.DataPropertyName = "IMEI1"
                        IMEI1.HeaderText = "IMEI1"
                        IMEI1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        IMEI1.Width = 100
                        IMEI1.Name = "colimei1"
                        SerialsGrid.Columns.Add(IMEI1)
                    End If
                    If Not SerialsGrid.Columns.Contains("IMEI2") Then
                        Dim IMEI2 As New DataGridViewTextBoxColumn
                        IMEI2.DataPropertyName = "IMEI2"
                        IMEI2.HeaderText = "IMEI2"
                        IMEI2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        IMEI2.Width = 100
                        IMEI2.Name = "colimei2"
                        SerialsGrid.Columns.Add(IMEI2)
                    End If
                End If
            End If

            ' Set only after every optional column has been added, so a reload does not add them
            ' again.
            IsGridLoad = True
        End If

        ' The row height is set on the template before binding so that every row created by the
        ' binding uses it.
        SerialsGrid.RowTemplate.Height = 35
        SerialsGrid.DataSource = Pdt
        SerialsGrid.ClearSelection()
        ' Hides the second column, whose cell value the click and key handlers read as EdiId.
        SerialsGrid.Columns(1).Visible = False
        ' Each layout branch sets display order and widths for one setting combination. The widths
        ' set in each branch add up to 1130 pixels (1131 in the last), so the grid keeps roughly
        ' the same total width whichever columns are present.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            SerialsGrid.Columns("ProductName").DisplayIndex = 1
            SerialsGrid.Columns("SerialNumber").DisplayIndex = 2
            SerialsGrid.Columns("SalePrice").DisplayIndex = 4
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 5
            SerialsGrid.Columns("MRP").DisplayIndex = 6
            SerialsGrid.Columns("colexpirydate").DisplayIndex = 7
            SerialsGrid.Columns("colexpiryqty").DisplayIndex = 8
            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("ProductName").Width = 315
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colexpirydate").Width = 125
            SerialsGrid.Columns("colexpiryqty").Width = 125
            SerialsGrid.Columns("colexpiryqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        ' Price-category layout: the level 2 and 3 columns come right after SalePrice and before
        ' MinSalePrice and MRP.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            SerialsGrid.Columns("ProductName").DisplayIndex = 1
            SerialsGrid.Columns("SerialNumber").DisplayIndex = 2
            SerialsGrid.Columns("SalePrice").DisplayIndex = 4
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 5
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 6
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 7
            SerialsGrid.Columns("MRP").DisplayIndex = 8
            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("ProductName").Width = 315
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125
        End If
        ' Unit column plus price levels makes the widest layout. Most widths shrink, for example
        ' ProductName falls from 315 to 215, to fit the two extra columns.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then
            SerialsGrid.Columns("ProductName").DisplayIndex = 1
            SerialsGrid.Columns("SerialNumber").DisplayIndex = 2
            SerialsGrid.Columns("SalePrice").DisplayIndex = 4
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 5
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 6
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 7
            SerialsGrid.Columns("MRP").DisplayIndex = 8
            SerialsGrid.Columns("colexpirydate").DisplayIndex = 9
            SerialsGrid.Columns("colexpiryqty").DisplayIndex = 10
            SerialsGrid.Columns("SNo").Width = 55
            SerialsGrid.Columns("ProductName").Width = 215
            SerialsGrid.Columns("SerialNumber").Width = 110
            SerialsGrid.Columns("SalePrice").Width = 100
            SerialsGrid.Columns("MinSalePrice").Width = 110
            SerialsGrid.Columns("MRP").Width = 100
            SerialsGrid.Columns("colexpirydate").Width = 100
            SerialsGrid.Columns("colexpiryqty").Width = 90
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125
            SerialsGrid.Columns("colexpiryqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        ' IMEI layout: the IMEI columns take display positions 4 and 5, ahead of the price
        ' columns.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
            SerialsGrid.Columns("ProductName").DisplayIndex = 1
            SerialsGrid.Columns("SerialNumber").DisplayIndex = 2
            SerialsGrid.Columns("colimei1").DisplayIndex = 4
            SerialsGrid.Columns("colimei2").DisplayIndex = 5
            SerialsGrid.Columns("SalePrice").DisplayIndex = 6
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 7
            SerialsGrid.Columns("MRP").DisplayIndex = 8
            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("ProductName").Width = 315
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colimei1").Width = 125
            SerialsGrid.Columns("colimei2").Width = 125
        End If
        ' IMEI with price levels. This branch adds widths to 1131, with ProductName at 226 and
        ' each IMEI column at 95.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
            SerialsGrid.Columns("ProductName").DisplayIndex = 1
            SerialsGrid.Columns("SerialNumber").DisplayIndex = 2
            SerialsGrid.Columns("colimei1").DisplayIndex = 4
            SerialsGrid.Columns("colimei2").DisplayIndex = 5
            SerialsGrid.Columns("SalePrice").DisplayIndex = 6
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 7
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 8
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 9
            SerialsGrid.Columns("MRP").DisplayIndex = 10
            SerialsGrid.Columns("SNo").Width = 55
            SerialsGrid.Columns("ProductName").Width = 226
            SerialsGrid.Columns("SerialNumber").Width = 110
            SerialsGrid.Columns("SalePrice").Width = 100
            SerialsGrid.Columns("MinSalePrice").Width = 110
            SerialsGrid.Columns("MRP").Width = 90
            SerialsGrid.Columns("colimei1").Width = 95
            SerialsGrid.Columns("colimei2").Width = 95
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125
        End If
        ' An empty result hides the grid and shows the no-records image instead, and the reverse
        ' when rows exist.
        If Pdt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            SerialsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            SerialsGrid.Visible = True
        End If

        'Calculation
        Dim SQty As String = CStr(CType(SerialProductComboBox.SelectedItem, DataRowView)("ProductName"))
        ' AddedQuantity holds the amount already added for the selected product: the sum of Qty when
        ' the unit column is shown, otherwise the count of entries. Sum over no matching rows
        ' returns DBNull, which becomes 0 here.
        If Defaults.ShowUnitColumn = True Then
            ' The product name is wrapped in single quotes in the filter expression, with any
            ' apostrophe doubled. For example, Rock's becomes 'Rock''s', so the quote does not end
            ' the literal early.
            AddedQuantity = IIf(IsDBNull(Pdt.Compute("Sum(Qty)", "ProductName = '" & SQty.Replace("'", "''") & "'")), "0", Pdt.Compute("Sum(Qty)", "ProductName = '" & SQty.Replace("'", "''") & "'"))
        Else
            AddedQuantity = IIf(IsDBNull(Pdt.Compute("Count(Id)", "ProductName = '" & SQty.Replace("'", "''") & "'")), "0", Pdt.Compute("Count(Id)", "ProductName = '" & SQty.Replace("'", "''") & "'"))
        End If

        ' Label text is the formatted added amount, a slash, the formatted purchased Quantity and
        ' " Added". For example, 3 entries against 5 purchased gives the two amounts around the
        ' slash.
        TotalSerialsLabel.Text = AppUtilities.FormatAmount(AddedQuantity) + "/" + AppUtilities.FormatAmount(Quantity) + " Added"

    End Sub

    ''' <summary>
    ''' Runs after every binding, including each reload by LoadSerials, so the grid never opens with
    ''' its first cell already highlighted.
    ''' </summary>
    Private Sub OnDataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles SerialsGrid.DataBindingComplete
        SerialsGrid.ClearSelection()
    End Sub
    ''' <summary>
    ''' Runs before each row is drawn and writes the 1-based row position into the first cell, so
    ''' row index 0 shows 1. Comparing first avoids assigning the value again when it is already
    ''' right.
    ''' </summary>
    Private Sub OnRowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles SerialsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            ' Row numbers are rewritten at paint time when they differ, so they stay 1..n after a reload or a
            ' reorder instead of coming from the data.
            If Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then SerialsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Puts the entry inputs back to their start state: first product selected and the serial and
    ''' IMEI boxes cleared. The expiry button is re-enabled and its caption restored only when the
    ''' unit column is in use.
    ''' </summary>
    Private Sub ResetInputs(sender As Object, e As EventArgs) Handles SerialResetButton.Click
        SerialProductComboBox.SelectedIndex = 0
        SerialNoBox.Text = ""
        ImeiOneBox.Text = ""
        ImeiTwoBox.Text = ""
        If Defaults.ShowUnitColumn = True Then
            ExpiryButton.Enabled = True
            ExpiryButton.Text = "Set Expiry Date"
        End If
    End Sub

#Region "Textbox Validation"
    ''' <summary>
    ''' Key filter for the minimum sale price box. It allows digits, control keys such as Backspace,
    ''' one decimal point and at most two digits after it. For example, with "12.5" the point is at
    ''' index 2 and the length is 4, giving 2, so a digit is accepted; with "12.50" the result is 3,
    ''' so the digit is rejected.
    ''' </summary>
    Private Sub OnPriceOneKeyPress(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If MinSalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If MinSalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                ' The length measured from the point includes the point itself, so 3 means two
                ' decimal digits are already present.
                Dim Length = MinSalePriceTextBox.Text.Length - MinSalePriceTextBox.Text.IndexOf(".")
                If Length = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rule to the MRP box.
    ''' </summary>
    Private Sub OnPriceTwoKeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                Dim Length = MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".")
                If Length = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rule to the sale price box.
    ''' </summary>
    Private Sub OnPriceThreeKeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                Dim Length = SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".")
                If Length = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
#End Region

#Region "Add New Product"
    ''' <summary>
    ''' Sets "PURCHASE" and this document's ItemCode on the dashboard form, then shows ReminderForm
    ''' as a modal dialog.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "PURCHASE"
        My.Forms.DashboardForm.DocumentNumber = ItemCode
        Dim frm As New ReminderForm
        frm.ShowDialog()
    End Sub
#End Region

#Region "Edit"
    ''' <summary>
    ''' A left click on a data row shows the row menu near the mouse. Screen coordinates are made
    ''' relative to the form by subtracting its location. Clicks on the header row (index -1) are
    ''' ignored.
    ''' </summary>
    Private Sub ShowRowMenu(sender As Object, e As DataGridViewCellEventArgs) Handles SerialsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim TopLeftCornerOfControl As New Point(x, y)
            SerialContextMenu.Show(Me, TopLeftCornerOfControl)

            ' These are set after Show because the menu does not block. The row's values are
            ' therefore in place before the user picks a menu item.
            EdiId = SerialsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            InvoiceNumber = SerialsGrid.Rows(e.RowIndex).Cells(2).Value.ToString
            EditModelNo = SerialsGrid.Rows(e.RowIndex).Cells(3).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' A double-click needs Update rights on "purchase_bill". The empty Then branch means allowed
    ''' users simply continue. It then sets the document context and EdiId before opening
    ''' SerialEditForm as a modal dialog.
    ''' </summary>
    Private Sub EditSelectedSerial(sender As Object, e As DataGridViewCellEventArgs) Handles SerialsGrid.CellDoubleClick
        If UserRights.IsAllowed("purchase_bill", "Update") = True Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        My.Forms.DashboardForm.DocumentType = "PURCHASE"
        My.Forms.DashboardForm.DocumentNumber = ItemCode
        If e.RowIndex >= 0 Then
            EdiId = SerialsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            Dim fm As New SerialEditForm
            fm.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Enter edits the current row after the same Update-rights check. Marking the key handled
    ''' stops the grid's default move to the next row.
    ''' </summary>
    Private Sub HandleGridKey(sender As Object, e As KeyEventArgs) Handles SerialsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If UserRights.IsAllowed("purchase_bill", "Update") = True Then
            Else
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            My.Forms.DashboardForm.DocumentType = "PURCHASE"
            My.Forms.DashboardForm.DocumentNumber = ItemCode
            EdiId = SerialsGrid.Rows(SerialsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
            Dim fm As New SerialEditForm
            fm.ShowDialog()
            e.Handled = True
        End If

        ' Delete copies the current row's three values and clicks the delete menu item in code.
        ' That runs DeleteSelectedSerial, so the same permission check and confirmation apply as
        ' with the mouse.
        If e.KeyCode = Keys.Delete Then
            If SerialsGrid.CurrentCell.RowIndex >= 0 Then
                EdiId = SerialsGrid.Rows(SerialsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
                InvoiceNumber = SerialsGrid.Rows(SerialsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                EditModelNo = SerialsGrid.Rows(SerialsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
                ActionMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Menu edit relies on EdiId having been set by the CellClick that opened the menu. It only
    ''' sets the document context and opens the editor.
    ''' </summary>
    Private Sub OpenSerialEditor(sender As Object, e As EventArgs) Handles SerialMenuItem.Click
        If UserRights.IsAllowed("purchase_bill", "Update") = True Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        My.Forms.DashboardForm.DocumentType = "PURCHASE"
        My.Forms.DashboardForm.DocumentNumber = ItemCode
        Dim fm As New SerialEditForm
        fm.ShowDialog()
    End Sub
#End Region

#Region "Delete"
    ' -------------------- Start: Delete ------------------- 
    Private Sub DeleteSelectedSerial(sender As Object, e As EventArgs) Handles ActionMenuItem.Click
        ' Check Role Permission
        If UserRights.IsAllowed("purchase_bill", "Delete") = True Then
        Else
            ' Users without Delete rights on "purchase_bill" see the denial message and nothing is
            ' changed.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The confirmation wording follows the serial label: Part No, Barcode and Batch No each
        ' get their own text, and any other label reads as Serial No.
        Dim Confirm As String = String.Empty
        Select Case Defaults.SerialLabel
            Case "Part No"
                Confirm = String.Format("Are you sure to delete Part No. '{0}' of '{1}'?", EditModelNo, InvoiceNumber)
            Case "Barcode"
                Confirm = String.Format("Are you sure to delete Barcode '{0}' of '{1}'?", EditModelNo, InvoiceNumber)
            Case "Batch No"
                Confirm = String.Format("Are you sure to delete Batch No. '{0}' of '{1}'?", EditModelNo, InvoiceNumber)
            Case Else
                Confirm = String.Format("Are you sure to delete Serial No. '{0}' of '{1}'?", EditModelNo, InvoiceNumber)
        End Select
        ' If Ask Before Delete is true then show confirmation message
        If Not My.Forms.DashboardForm.ConfirmActions OrElse MessageBox.Show(Confirm, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            ' An empty approval code skips the passcode prompt. Otherwise the delete continues
            ' only if PasscodeForm returns OK.
            If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
            ElseIf Not New PasscodeForm().ShowDialog() = DialogResult.OK Then
                Exit Sub
            End If

            ' Uses the form's shared _connection, opened here and closed again after commit or
            ' after a successful rollback.
            _connection.Open()
            Dim tr As SqlCeTransaction = _connection.BeginTransaction
            Dim Sql As String = String.Empty
            ' A soft delete: the row stays in StockSerials with Deleted set, which the LoadSerials
            ' filter then hides. UpdatedBy takes the company name.
            Sql &= "UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
            Sql &= "WHERE Id = @Id"
            Using cmd As New SqlCeCommand
                cmd.Transaction = tr
                With cmd
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    With .Parameters
                        .AddWithValue("@Id", EdiId)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' The timestamp is local time from Now.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' A failed update is rolled back first. If the rollback also fails, the
                        ' first 250 characters of that error are logged and the handler exits.
                        tr.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Purchase Serial Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Serial Del")
                    Exit Sub
                End Try
            End Using

            ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file
            ' before Commit returns.
            tr.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If

            ' Reloading here refreshes the grid and recomputes AddedQuantity, so the freed slot
            ' counts at the next Enter-key check.
            LoadSerials()
            UpdateSNo = True

            Dim msg As String = String.Empty
            Select Case Defaults.SerialLabel
                Case "Part No"
                    ' The success message puts EditModelNo ({1}) first and InvoiceNumber ({0})
                    ' second. For example, EditModelNo "A1" and InvoiceNumber "X" give "'A1'
                    ' Product Part No.'X' Deleted Successfully".
                    msg = String.Format("'{1}' Product Part No.'{0}' Deleted Successfully", InvoiceNumber, EditModelNo)
                Case "Barcode"
                    msg = String.Format("'{1}' Product Barcode No.'{0}' Deleted Successfully", InvoiceNumber, EditModelNo)
                Case "Batch No"
                    msg = String.Format("'{1}' Product Batch No.'{0}' Deleted Successfully", InvoiceNumber, EditModelNo)
                Case Else
                    msg = String.Format("'{1}' Product Serial No.'{0}' Deleted Successfully", InvoiceNumber, EditModelNo)
            End Select
            MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The same text is written to the log as a "User" event.
            DatabaseLogging.LogEvent(msg, "User", "Purchase Serial Del")
        End If
    End Sub
    ' -------------------- End: Delete  ------------------- 
#End Region

#Region "Grid Search"
    ''' <summary>
    ''' Converts the serial box text to upper case when the box loses focus.
    ''' </summary>
    Private Sub UppercaseSerialText(sender As Object, e As EventArgs) Handles SerialNoBox.LostFocus
        SerialNoBox.Text = SerialNoBox.Text.ToUpper
    End Sub
#End Region

    ''' <summary>
    ''' AddedQuantity is only as current as the last LoadSerials call, so the grid must be reloaded after
    ''' every save or delete for these limits to hold.
    ''' </summary>
    Private Sub OnQuantityPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles SerialNoBox.PreviewKeyDown
        ' Only Enter triggers the limit check and the save. Other keys pass through to the box.
        If e.KeyCode = Keys.Enter Then
            If Defaults.ShowUnitColumn = True Then
                ' With the unit column, the quantity being entered (Val(SerialQuantity), 0 when blank)
                ' is added to the quantity already stored. Example: 3 stored + 2 entered = 5
                ' against 5 purchased passes, but 3 + 3 = 6 is refused.
                If Val(AddedQuantity + Val(SerialQuantity)) > Quantity Then
                    MessageBox.Show("You cannot add more quantity than purchased!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                ' Without the unit column each entry counts as one. When the count reaches the
                ' purchased Quantity, for example 5 of 5, further entries are refused.
                If AddedQuantity >= Quantity Then
                    MessageBox.Show("You cannot add more item tags!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' Reached only after the matching limit check has passed.
            SavePurchaseSerial()
        End If
    End Sub
End Class
