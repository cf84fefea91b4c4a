' Loads a saved credit note into the form and handles the grid and field events that edit it.
' LoadCreditNote opens the shared _connection, fills the header fields, reads the linked invoice's
' TCS and earned reward points on that same open connection, then loads the note's line items into
' ItemsTable. ItemsTable is the shared store behind ItemsGrid: loading, BindParticulars and row
' removal all rebind it and then call UpdateTaxControls. Reward settings read by
' LoadRewardSettings and the points read by LoadPointsEarned feed CalculateRewardPoints through
' form fields. On closing, the owning search form is told whether the note was added or updated.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data.SqlServerCe
Imports System.IO.Path
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports System.Security.Cryptography

Partial Public Class CreditNoteForm
    Inherits System.Windows.Forms.Form

#Region "Declaration Part"

#End Region

#Region "Form Load And Close Part"

    ''' <summary>
    ''' Rebinds the grid to the current ItemsTable and clears the selection so that no row looks
    ''' selected. It then calls UpdateTaxControls so the tax controls match the rows now in the
    ''' table.
    ''' </summary>
    Friend Sub BindParticulars()
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        UpdateTaxControls()
    End Sub

    ''' <summary>
    ''' Row clicks only, because the header row has index -1. The mouse position is in screen
    ''' coordinates, so the form's location is subtracted to place the menu near the pointer on this
    ''' form. The clicked row index is kept in SelectedIndex for RemoveSelectedParticular.
    ''' </summary>
    Private Sub ShowRowMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim xLocation As Integer = MousePosition.X - Me.Location.X - 5
            Dim yLocation As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim aa As New Point(xLocation, yLocation)
            ItemsContextMenu.Show(Me, aa)
            SelectedIndex = ItemsGrid.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub RemoveSelectedParticular(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If My.Forms.DashboardForm.ConfirmActions = True Then
            ' The prompt appears only when the dashboard's ConfirmActions setting is on, and No is
            ' the default button. The change reaches the database only when the document is saved.
            If MessageBox.Show("Are you sure to remove selected particular?" & System.Environment.NewLine & System.Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' SelectedIndex is the row index recorded by ShowRowMenu on the last grid click.
        ItemsTable.Rows(SelectedIndex).Delete()

        ' Renumbers Id to run 1, 2, 3... in row order after the removal. For example, Ids 1, 2, 3
        ' with row 2 removed become 1, 2.
        Dim newId As Integer = 1
        Dim rowIndex As Integer = 0
        For Each row As DataRow In ItemsTable.Rows
            ItemsTable.Rows(rowIndex).Item("Id") = newId
            newId += 1
            rowIndex += 1
        Next

        rowIndex = 0

        ' Rebinding and UpdateTaxControls refresh the grid and the tax controls so they reflect
        ' the shortened table.
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        UpdateTaxControls()

        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Expects the CreditNotes Id as a string, and an empty value closes the form. The shared
    ''' _connection stays open from the header read through LoadPointsEarned, because that method
    ''' and the TCS query use it without opening it. The line items are read on a separate
    ''' connection built from ConnectionString.
    ''' </summary>
    Private Sub LoadCreditNote(ByVal idd As String)
        If idd = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'fetching data from creditnote
        _connection.Open()
        Dim readr As SqlCeDataReader
        Dim noteType As String = String.Empty
        Dim noteNo As String = String.Empty
        Dim clientName As String = String.Empty

        Dim scriptstring As String = "Select * from CreditNotes where Id = @Id"
        Dim creditNoteCommand As SqlCeCommand = New SqlCeCommand(scriptstring, _connection)
        creditNoteCommand.Parameters.AddWithValue("Id", idd)
        readr = creditNoteCommand.ExecuteReader
        If readr.Read Then
            ' The invoice combo's handlers are detached while its text is set from the record, so
            ' filling it does not run invoice selection or search. They are reattached afterwards
            ' for later user input.
            RemoveHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf SelectInvoiceFromList
            RemoveHandler InvoiceNoComboBox.Leave, AddressOf SearchInvoiceByNumber

            If readr("InvoiceNo") IsNot DBNull.Value Then
                InvoiceNoComboBox.Text = readr("InvoiceNo").ToString
                InvoiceNo = readr("InvoiceNo").ToString
                InvoiceId = readr("InvoiceId").ToString
                ' A note tied to an invoice has its invoice locked. FocusNextField then sends
                ' focus to ReasonCombo instead of this combo.
                InvoiceNoComboBox.Enabled = False
            End If

            AddHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf SelectInvoiceFromList
            AddHandler InvoiceNoComboBox.Leave, AddressOf SearchInvoiceByNumber

            If readr("NoteType") IsNot DBNull.Value Then
                ' FindStringExact returns -1 when the stored type is not in the list, which leaves
                ' the combo unselected. The type is locked after loading either way.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(readr("NoteType"))
                TypeComboBox.Enabled = False
                noteType = readr("NoteType").ToString
            End If

            If readr("NoteReason") IsNot DBNull.Value Then
                ReasonCombo.SelectedIndex = ReasonCombo.FindStringExact(readr("NoteReason"))
            End If

            If readr("NoteNo") IsNot DBNull.Value Then
                noteNo = readr("NoteNo").ToString
                ' LoadedNoteNumber keeps the number read from the database, apart from the local
                ' noteNo used in the window title.
                LoadedNoteNumber = noteNo
            End If

            If readr("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = readr("TranDate")
            End If

            If readr("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = readr("MobileNo").ToString
            End If

            ' A non-null AccountId marks a registered client, whose name goes into ClientComboBox.
            ' OnClientChanged is detached around that so loading does not act as a user change.
            ' Otherwise the note is for a guest and the name goes into the plain ClientTextBox.
            If readr("AccountId") IsNot DBNull.Value Then
                ClientRadioButton.Checked = True
                If readr("ClientName") IsNot DBNull.Value Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = readr("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    clientName = readr("ClientName").ToString
                End If
            Else
                GuestRadioButton.Checked = True
                If readr("ClientName") IsNot DBNull.Value Then
                    ClientTextBox.Text = readr("ClientName").ToString
                    clientName = readr("ClientName").ToString
                End If
            End If

            If readr("ClientState") IsNot DBNull.Value Then
                StateComboBox.Text = readr("ClientState").ToString
            End If

            If readr("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = readr("Address").ToString
            End If

            If readr("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = readr("ClientGSTIN").ToString
            End If

            If readr("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = readr("Remarks").ToString
            End If

            If readr("DocTaxMethod") IsNot DBNull.Value Then
                SelectedRowIndex = readr("DocTaxMethod")
            End If

            If DefaultStateCode = String.Empty OrElse DefaultStateCode = "" Then
                DefaultStateCode = Defaults.DefaultDiscount
            End If

            ' For example, client "ABC", note "CN-5" and type "Return" give the title "ABC (Credit
            ' Note No.: CN-5, Type : Return) - Credit Note Details".
            Text = clientName & " (Credit Note No.: " & noteNo & ", Type : " & noteType & ") - Credit Note Details"
        End If
        readr.Close()

        ' If the invoice row is missing or its TCS is null, TcsTaxName is empty.
        If Defaults.ShowTax = True Then
            ' InvoiceId here is whatever the header read set. A note with no InvoiceNo leaves it
            ' at its previous value.
            scriptstring = "Select TCS from SaleInvoices where Id = @Id"
            Dim tcsCommand As SqlCeCommand = New SqlCeCommand(scriptstring, _connection)
            tcsCommand.Parameters.AddWithValue("Id", InvoiceId)
            readr = tcsCommand.ExecuteReader
            If readr.Read Then
                If readr("TCS") IsNot DBNull.Value Then
                    TcsTaxName = readr("TCS").ToString
                Else
                    TcsTaxName = String.Empty
                End If
            Else
                TcsTaxName = String.Empty
            End If
            readr.Close()
        End If

        ' LoadPointsEarned needs _connection to be open, so this call must stay before
        ' _connection.Close.
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            'READ Points Earned
            LoadPointsEarned(InvoiceId)
        End If

        'Fetching data from Grid Particulars
        Dim select_cr_query As String = "SELECT * from CreditNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim table_cr As New DataTable()
        Using cond_cr As New System.Data.SqlServerCe.SqlCeConnection(ConnectionString)
            Using comm_cr As New SqlCeCommand(select_cr_query, cond_cr)
                comm_cr.Parameters.AddWithValue("@Id", idd)
                Using sda_cr As New System.Data.SqlServerCe.SqlCeDataAdapter(comm_cr)
                    sda_cr.Fill(table_cr)
                End Using
            End Using
        End Using
        _connection.Close()

        ' serialnounder numbers the grid rows from 1 in load order, separate from the stored
        ' SaleRecordId that goes into the second column.
        Dim serialnounder As Integer = 1
        Dim id_particular As Integer = 1
        Dim itm_particular As String = String.Empty
        Dim itmname_particular As String = String.Empty
        Dim itmunit_particular As String = String.Empty
        Dim itmqty_particular As String = String.Empty
        Dim itmrate_particular As String = String.Empty
        Dim itmamount_particular As String = String.Empty
        Dim itmcgstr_particular As String = String.Empty
        Dim itmigstr_particular As String = String.Empty
        Dim itmdiscnt_particular As String = String.Empty
        Dim itmsgstr_particular As String = String.Empty
        Dim itmdesc_particular As String = String.Empty
        Dim itmdesc_UI_particular As String = String.Empty
        Dim serialnum_particular As String = String.Empty
        Dim itmmrp_particular As String = String.Empty
        Dim itmcess_particular As String = String.Empty

        Dim itmuiuomvalue_particular As String = String.Empty
        Dim itmuiqtyvalue_particular As String = String.Empty

        For Each dr As DataRow In table_cr.Rows
            ' Each value is reset for every row so nothing carries over from the previous record.
            itm_particular = String.Empty
            itmname_particular = String.Empty
            itmunit_particular = String.Empty
            itmqty_particular = String.Empty
            itmrate_particular = String.Empty
            itmdiscnt_particular = String.Empty
            itmamount_particular = String.Empty
            itmcgstr_particular = String.Empty
            itmsgstr_particular = String.Empty
            itmigstr_particular = String.Empty
            itmdesc_particular = String.Empty
            itmdesc_UI_particular = String.Empty
            serialnum_particular = String.Empty
            itmmrp_particular = String.Empty
            itmcess_particular = String.Empty
            itmuiuomvalue_particular = String.Empty
            itmuiqtyvalue_particular = String.Empty
            id_particular = dr("SaleRecordId")
            itm_particular = dr("ItemId").ToString
            itmname_particular = dr("ItemName").ToString
            itmunit_particular = dr("Unit").ToString
            itmqty_particular = dr("Qty").ToString
            itmrate_particular = dr("SalePrice").ToString
            itmdiscnt_particular = dr("Discount").ToString
            itmamount_particular = dr("Amount").ToString
            itmcgstr_particular = dr("CGSTRate").ToString
            itmsgstr_particular = dr("SGSTRate").ToString
            itmigstr_particular = dr("IGSTRate").ToString
            itmdesc_particular = dr("Description").ToString
            serialnum_particular = dr("SerialNo").ToString
            itmmrp_particular = dr("MRP").ToString
            itmcess_particular = dr("CessRate").ToString

            itmuiuomvalue_particular = dr("UIUoM").ToString
            itmuiqtyvalue_particular = dr("UIQty").ToString

            ' When the display unit or display quantity is null or blank, the stored Unit and Qty
            ' are used instead. This way the grid always has values in those columns.
            If dr("UIUoM") Is DBNull.Value Then
                itmuiuomvalue_particular = itmunit_particular
            Else
                If dr("UIUoM").ToString = "" Then
                    itmuiuomvalue_particular = itmunit_particular
                End If
            End If

            If dr("UIQty") Is DBNull.Value Then
                itmuiqtyvalue_particular = itmqty_particular
            Else
                If dr("UIQty").ToString = "" Then
                    itmuiqtyvalue_particular = itmqty_particular
                End If
            End If


            ' The display text is the item name alone unless a description exists. The description
            ' is added on a new line when Defaults.ShowBarcode is on, or when
            ' AppUtilities.IsPrintDescEnabled allows it for that item.
            If itmdesc_particular = "" Then
                itmdesc_UI_particular = itmname_particular
            Else
                If Defaults.ShowBarcode = True Then
                    itmdesc_UI_particular = itmname_particular & System.Environment.NewLine & itmdesc_particular
                Else
                    If AppUtilities.IsPrintDescEnabled(itm_particular) Then
                        itmdesc_UI_particular = itmname_particular & System.Environment.NewLine & itmdesc_particular
                    Else
                        itmdesc_UI_particular = itmname_particular
                    End If
                End If

            End If

            Dim discount_irf As String = String.Empty

            ' Works out the per-unit price after a percentage discount, rounded to 2 places. For
            ' example, rate 200 with discount 10 gives 200 * 10 / 100 = 20 off, so the price is
            ' 180.00. With no discount, or a zero discount, the rate is used as it is.
            If itmdiscnt_particular = String.Empty OrElse Val(itmdiscnt_particular) = 0 Then
                discount_irf = itmrate_particular
            Else
                Dim discountperunitpriceee As Decimal
                discountperunitpriceee = Val(itmrate_particular) * Val(itmdiscnt_particular) / 100
                discountperunitpriceee = Val(itmrate_particular) - discountperunitpriceee
                discount_irf = Decimal.Round(discountperunitpriceee, 2)
            End If

            ' The argument order must match ItemsTable's column order. CInt and CDec throw if
            ' ItemId or SalePrice is not numeric, while MRP goes through Val and becomes 0 in that
            ' case.
            ItemsTable.Rows.Add(serialnounder, id_particular, CInt(itm_particular), itmname_particular, itmunit_particular, itmqty_particular,
                CDec(itmrate_particular), itmamount_particular, itmcgstr_particular, itmsgstr_particular, itmigstr_particular, itmdiscnt_particular, itmdesc_particular, itmdesc_UI_particular, serialnum_particular, CDec(discount_irf), Val(itmmrp_particular), String.Empty, itmcess_particular, itmuiuomvalue_particular, itmuiqtyvalue_particular)
            serialnounder += 1

        Next

        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        UpdateTaxControls()

        ' LoadProducts runs after the grid is bound and receives the linked invoice's Id.
        LoadProducts(InvoiceId)

    End Sub

    ''' <summary>
    ''' Val(".5") is 0.5, so ".5" becomes "0.5". Input that evaluates to 0, such as ".0", is left
    ''' unchanged.
    ''' </summary>
    Private Sub FixLeadingDecimalOnFirstField(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) > 0 Then
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") = True Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub

    Private Sub FixLeadingDecimalOnSecondField(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") = True Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single decimal point. Once two digits
    ''' follow the point, another digit typed after the point is blocked. For example, "12.34" has
    ''' length 5 and the point at index 2, and 5 - 2 = 3.
    ''' </summary>
    Private Sub FilterDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If

        If (CessComboBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If (CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".")) AndAlso (CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any value above 999 is reset to "0" with the caret at the end. Setting Text raises this
    ''' event again, but Val("0") is 0, so it stops there.
    ''' </summary>
    Private Sub ResetOversizedValue(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub MarkItemTaxListClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        ItemTaxListClosed = True
    End Sub

    Private Sub MarkCessListClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        CessListClosed = True
    End Sub

    ''' <summary>
    ''' Runs once the form is first shown. Because LoadCreditNote disables the invoice combo when
    ''' the note has an invoice, focus goes to ReasonCombo in that case.
    ''' </summary>
    Private Sub FocusNextField(sender As Object, e As EventArgs) Handles Me.Shown
        If InvoiceNoComboBox.Enabled = True Then
            InvoiceNoComboBox.Focus()
        Else
            ReasonCombo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swallows Home, End, Up and Down in the date picker so these keys do not change the date.
    ''' </summary>
    Private Sub BlockNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens and closes _connection itself, so it must not be called while LoadCreditNote holds
    ''' that connection open. Each AppSettings column is kept in a form field whose name does not
    ''' match it. For example, RewardGeneratePoint goes into AddressText, RewardMinInvValue into
    ''' GstinText and RewardPointRoundOff into IsEditing. CalculateRewardPoints reads them by those
    ''' field names. Only the first settings row is used, and null columns leave their field
    ''' unchanged.
    ''' </summary>
    Private Sub LoadRewardSettings()
        _connection.Open()

        'getting default applicationsettings
        Dim appsett As SqlCeCommand = New SqlCeCommand("Select RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings", _connection)
        Dim rdr1 As SqlCeDataReader = appsett.ExecuteReader

        If rdr1.Read Then
            If rdr1("RewardGeneratePoint") IsNot DBNull.Value Then
                AddressText = rdr1("RewardGeneratePoint").ToString
            End If

            If rdr1("RewardGenerateAmount") IsNot DBNull.Value Then
                MobileText = rdr1("RewardGenerateAmount").ToString
            End If

            If rdr1("RewardMinInvValue") IsNot DBNull.Value Then
                GstinText = rdr1("RewardMinInvValue").ToString
            End If

            If rdr1("RewardMaxPointsPerInvoice") IsNot DBNull.Value Then
                TaxText = rdr1("RewardMaxPointsPerInvoice").ToString
            End If

            ' A true RewardPointRoundOff makes CalculateRewardPoints return whole points. A false
            ' or null value makes it keep two decimals.
            If rdr1("RewardPointRoundOff") IsNot DBNull.Value Then
                If rdr1("RewardPointRoundOff") Then
                    IsEditing = True
                Else
                    IsEditing = False
                End If
            Else
                IsEditing = False
            End If

            If rdr1("RewardExpirePeriod") IsNot DBNull.Value Then
                ItemNameText = rdr1("RewardExpirePeriod").ToString
            End If

            If rdr1("RedeemPointValue") IsNot DBNull.Value Then
                DescriptionText = rdr1("RedeemPointValue").ToString
            End If

            If rdr1("RedeemMaxPointPerInvoice") IsNot DBNull.Value Then
                QtyText = rdr1("RedeemMaxPointPerInvoice").ToString
            End If

            If rdr1("RedeemMinPointPerInvoice") IsNot DBNull.Value Then
                PriceText = rdr1("RedeemMinPointPerInvoice").ToString
            End If

            If rdr1("RewardMinPointBalance") IsNot DBNull.Value Then
                DiscountText = rdr1("RewardMinPointBalance").ToString
            End If

        End If
        rdr1.Close()

        _connection.Close()
    End Sub

    ''' <summary>
    ''' Uses _connection without opening or closing it, so the caller must already have it open.
    ''' Only the first PointsEarned row for the document is read. Its points go into ReasonCode,
    ''' which CalculateRewardPoints uses as the cap, and its ClientId goes into UomCode.
    ''' </summary>
    Private Sub LoadPointsEarned(ByVal idd As String)
        'Read Points Earned
        Dim scriptstring As String = "Select PointsEarned, ClientId from PointsEarned where DocTranId= @Id"
        Dim publicadmin As SqlCeCommand = New SqlCeCommand(scriptstring, _connection)
        publicadmin.Parameters.AddWithValue("Id", idd)
        Dim publicreader As SqlCeDataReader = publicadmin.ExecuteReader
        If publicreader.Read Then
            If publicreader("PointsEarned") IsNot DBNull.Value Then
                ReasonCode = publicreader("PointsEarned").ToString
            End If

            If publicreader("ClientId") IsNot DBNull.Value Then
                UomCode = publicreader("ClientId").ToString
            End If
        End If
        publicreader.Close()
    End Sub

    ''' <summary>
    ''' Returns a negative point count, as a string, that reverses rewards in proportion to the
    ''' amount. The base is amount / RewardGenerateAmount * RewardGeneratePoint, capped at the
    ''' points earned on the invoice. For example, with a minimum of 500, amount per point 100, 1
    ''' point per step and 50 earned, an amount of 1250 gives 12.5. That becomes -12 when rounding
    ''' off, since ToInt32 truncates toward zero, or -12.5 when keeping decimals.
    ''' </summary>
    Public Function CalculateRewardPoints(ByVal amount As Decimal) As String
        Dim result As String = "0"
        ' No points apply unless the amount is above the minimum invoice value in GstinText and
        ' MobileText is non-zero.
        If amount > Val(GstinText) AndAlso Val(MobileText) <> 0 Then
            Dim points As Decimal
            points = amount / Val(MobileText)
            points = points * Val(AddressText)
            ' The cap is compared before the sign is flipped. The result never exceeds ReasonCode
            ' in size when ReasonCode is not negative.
            If points > Val(ReasonCode) Then
                points = Val(ReasonCode)
            End If
            If IsEditing = True Then
                result = Decimal.ToInt32(points * -1)
            Else
                result = Decimal.Round(points * -1, 2)
            End If
        Else
            result = "0"
        End If
        Return result
    End Function


    ''' <summary>
    ''' Used only when Defaults.ShowLogo is on. The first switch to index 1 saves the current sale
    ''' price once, and switching back to index 0 restores it. IsSalePriceStored is not reset in
    ''' this method, so later switches to index 1 keep the first saved price.
    ''' </summary>
    Private Sub UomComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo = True Then
            Select Case UomComboBox.SelectedIndex
                Case 0
                    If IsSalePriceStored = True Then
                        SalePriceBox.Text = StoredSalePrice
                    End If
                Case 1
                    If IsSalePriceStored = False Then
                        StoredSalePrice = Val(Trim(SalePriceBox.Text))
                        IsSalePriceStored = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the cess field: digits, control keys and one point, with at most two digits
    ''' after the point.
    ''' </summary>
    Private Sub FilterAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If

        If (MrpTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If (MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".")) AndAlso (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, whatever the owner. IsSaved is set to True and ReleaseResources is
    ''' called after any search-form update.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The search list is updated only when this form is owned by the search form with that
        ' exact name. If both IsNoteUpdated and IsNoteAdded are False, no message is shown and the
        ' list is not refreshed.
        If Me.Owner IsNot Nothing Then
            ' The three checks cover the added-and-updated, added-only and updated-only cases.
            ' Each one shows the saved note number and triggers a new search.
            If Me.Owner.Name = "frmsearchcreditnotes" Then
                If IsNoteUpdated = True And IsNoteAdded = True Then
                    My.Forms.CreditNoteSearchForm.ShowMessage("Credit note '" & SavedNoteNumber & "' added and updated successfully!!")
                    My.Forms.CreditNoteSearchForm.ResetAndSearch()
                End If

                If IsNoteUpdated = False And IsNoteAdded = True Then
                    My.Forms.CreditNoteSearchForm.ShowMessage("Credit note '" & SavedNoteNumber & "' added successfully!!")
                    My.Forms.CreditNoteSearchForm.ResetAndSearch()
                End If

                If IsNoteUpdated = True And IsNoteAdded = False Then
                    My.Forms.CreditNoteSearchForm.ShowMessage("Credit note '" & SavedNoteNumber & "' updated successfully!!")
                    My.Forms.CreditNoteSearchForm.ResetAndSearch()
                End If
            End If
        End If

        IsSaved = True
        ReleaseResources()
    End Sub

#End Region


    ''' <summary>
    ''' Opens the GST calculator modally with this form as its owner, so input here waits until it
    ''' is closed.
    ''' </summary>
    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim calculator As New GstCalculatorForm
        calculator.ShowDialog(Me)
    End Sub
End Class
