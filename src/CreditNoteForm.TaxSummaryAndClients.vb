' Builds the summary grid for a credit note and fills in client details from the local client
' register. UpdateTaxControls picks the path from the selected note type. GST notes go through
' BuildGstSummary, which adds per-rate tax, cess and TCS rows. Other types go through
' BuildTotalsOnly, which shows only the subtotal, any round-off and the total. Both builders reset
' and then set the shared totals fields (GrossAmount, the tax totals, NoteRoundOff, NoteTotal) and
' rebind TaxGrid to SummaryTable. The client lookups open and close the shared _connection around
' each query, except LoadClientByName, which runs on a connection the caller has already opened.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb

Imports System.Globalization

Imports DevExpress.XtraCharts

Partial Public Class CreditNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A single shared Font reused for every bold summary cell, so formatting events do not create
    ''' a new Font each time they fire.
    ''' </summary>
    Private Shared ReadOnly SummaryBoldFont As New Font("Segoe UI", 10, FontStyle.Bold)

    ''' <summary>
    ''' Switches the tax inputs, the grid's tax columns and the summary builder to match
    ''' TypeComboBox. A type matching none of the three handled strings leaves everything as it is.
    ''' </summary>
    Private Sub UpdateTaxControls()
        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            ' Hiding the two tax columns and widening column 1 from 305 to 455 keeps the item grid
            ' filled. The GST branch below restores both.
            ItemsGrid.Columns(6).Visible = False
            ItemsGrid.Columns(7).Visible = False
            ItemsGrid.Columns(1).Width = 455
            BuildTotalsOnly()
        End If
        ' GST shows tax detail only when SelectedRowIndex is 0 or 1. Any other value falls through
        ' to BuildTotalsOnly, so the note is totalled without tax rows.
        If TypeComboBox.SelectedItem.ToString() = "GST" Then
            If SelectedRowIndex = 1 OrElse SelectedRowIndex = 0 Then
                ' Cess and item-tax entry are re-enabled only when the dashboard settings allow
                ' them; otherwise they stay as they were.
                If My.Forms.DashboardForm.GstCessEnabled Then CessComboBox.Enabled = True
                If My.Forms.DashboardForm.ItemTaxEditable Then ItemTaxComboBox.Enabled = True
                ' Index 0 of ProductNameCombo is skipped, so only a real product selection pulls
                ' its rate.
                If ProductNameCombo.SelectedIndex > 0 Then
                    Dim itenName As String = DirectCast(ProductNameCombo.SelectedItem, DataRowView).Row.Field(Of String)("ItemName")
                    If itenName <> "" Then
                        Dim Output() As String
                        Output = BillingData.GetProductTaxRatesByName(itenName)
                        ' Element 2 of the array returned for the product is shown as the item
                        ' tax.
                        ItemTaxComboBox.Text = Output(2)
                    End If
                End If
                ItemsGrid.Columns(6).Visible = True
                ItemsGrid.Columns(7).Visible = True
                ItemsGrid.Columns(1).Width = 305
                BuildGstSummary()
                Return
            End If
            BuildTotalsOnly()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds SummaryTable from ItemsTable with one row per distinct tax rate. For example, items
    ''' of 1000 and 500 at CGST 9 and SGST 9 give one CGST row of 135.00 and one SGST row of 135.00,
    ''' with CgstTotal and SgstTotal each 135. After the tax rows come an aggregated cess row, an
    ''' optional TCS row and an optional round-off row, with SUBTOTAL placed first and TOTAL last.
    ''' </summary>
    Private Sub BuildGstSummary()
        ' Every total is zeroed first because each call recomputes from the whole item list rather
        ' than adding to earlier results.
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        TcsAmount = 0
        NoteRoundOff = 0

        SummaryTable.Clear()

        Dim CgstPer As String = [String].Empty
        Dim SgstPer As String = [String].Empty
        Dim IgstPer As String = [String].Empty
        Dim CessPer As String = [String].Empty

        ' CgstExists is reused as the index of whichever matching summary row is being updated
        ' (CGST, SGST or IGST). flagcgst stays True unless a row with the same type and rate
        ' already exists.
        Dim CgstExists As Integer = 0
        Dim flagcgst As Boolean = True

        GrossAmount = 0

        For Each r As DataRow In ItemsTable.Rows
            GrossAmount = GrossAmount + CDec(r("TotalPrice").ToString())

            ' IsNewEntry selects the split: True gives CGST and SGST rows from each item's
            ' CGSTRate and SGSTRate, and False gives one IGST row from IGSTRate. Cess is computed
            ' on both paths.
            If IsNewEntry = True Then

                CgstPer = r("CGSTRate").ToString()
                SgstPer = r("SGSTRate").ToString()
                CessPer = r("CessRate").ToString()

                ' Cess never gets a row per rate. It is summed into CessTotal as TotalPrice × rate
                ' / 100 and shown as one row after sorting.
                If Val(CessPer) > 0 Then
                    Dim CesAm As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(CessPer)) / 100
                    CessTotal = CessTotal + CesAm
                End If

                ' A rate is matched to an existing row by comparing the GSTPercent text together
                ' with the Type. The row's Amount is stored as a "0.00" string, so it is converted
                ' back to Decimal before the new item's tax is added.
                If SummaryTable.Rows.Count > 0 Then
                    For Each Vr As DataRow In SummaryTable.Rows
                        If (CgstPer = Vr("GSTPercent").ToString()) And (Vr("Type").ToString() = "CGST") Then
                            flagcgst = False
                        End If
                        If (SgstPer = Vr("GSTPercent").ToString()) And (Vr("Type").ToString() = "SGST") Then
                            flagcgst = False
                        End If
                    Next
                    If Not flagcgst Then
                        For Each Vr As DataRow In SummaryTable.Rows
                            If (CgstPer = Vr("GSTPercent").ToString()) And (Vr("Type").ToString() = "CGST") Then
                                CgstExists = SummaryTable.Rows.IndexOf(Vr)
                                ' The running total gets only this item's tax, while the row gets
                                ' that tax plus its previous Amount. So CgstTotal equals the sum
                                ' of the CGST rows without rounding, and each row shows a rounded
                                ' cumulative figure.
                                Dim TaxCGST As Decimal = CType(SummaryTable.Rows(CgstExists)("Amount"), Decimal)
                                Dim CgstCoal As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(CgstPer)) / 100
                                CgstTotal = CgstTotal + CgstCoal
                                CgstCoal = CgstCoal + TaxCGST
                                SummaryTable.Rows(CgstExists)("Amount") = Format(CgstCoal, "0.00")
                            End If
                            If (SgstPer = Vr("GSTPercent").ToString) And (Vr("Type").ToString = "SGST") Then
                                CgstExists = SummaryTable.Rows.IndexOf(Vr)
                                Dim TaxSGST As Decimal = CType(SummaryTable.Rows(CgstExists)("Amount"), Decimal)
                                Dim SgstCoal As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(SgstPer)) / 100
                                SgstTotal = SgstTotal + SgstCoal
                                SgstCoal = SgstCoal + TaxSGST
                                SummaryTable.Rows(CgstExists)("Amount") = Format(SgstCoal, "0.00")
                            End If
                        Next
                    Else
                        ' No existing row matched this item's rates, so fresh CGST and SGST rows
                        ' are appended. The label shows the rate, for example "Add CGST (9%)".
                        Dim CGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(CgstPer)) / 100
                        SummaryTable.Rows.Add("CGST", CgstPer, "Add CGST (" & CgstPer & "%)", Format(CGST, "0.00"))
                        CgstTotal = CgstTotal + CGST

                        Dim SGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(SgstPer)) / 100
                        SummaryTable.Rows.Add("SGST", SgstPer, "Add SGST (" & SgstPer & "%)", Format(SGST, "0.00"))
                        SgstTotal = SgstTotal + SGST
                    End If
                    ' The flag is reset after every item so the next item's match check starts
                    ' clean.
                    flagcgst = True
                Else
                    ' The first item always creates rows, since there is nothing yet to match
                    ' against.
                    Dim CGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(CgstPer)) / 100
                    SummaryTable.Rows.Add("CGST", CgstPer, "Add CGST (" & CgstPer & "%)", Format(CGST, "0.00"))
                    CgstTotal = CgstTotal + CGST

                    Dim SGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(SgstPer)) / 100
                    SummaryTable.Rows.Add("SGST", SgstPer, "Add SGST (" & SgstPer & "%)", Format(SGST, "0.00"))
                    SgstTotal = SgstTotal + SGST
                End If

            Else
                ' Same add-or-merge logic as above, keyed on the "IGST" type and the item's
                ' IGSTRate.
                IgstPer = r("IGSTRate").ToString()
                CessPer = r("CessRate").ToString()

                If Val(CessPer) > 0 Then
                    Dim CesAm As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(CessPer)) / 100
                    CessTotal = CessTotal + CesAm
                End If

                If SummaryTable.Rows.Count > 0 Then
                    For Each Vr As DataRow In SummaryTable.Rows
                        If (IgstPer = Vr("GSTPercent").ToString()) And (Vr("Type").ToString() = "IGST") Then
                            flagcgst = False
                        End If
                    Next
                    If Not flagcgst Then
                        For Each Vr As DataRow In SummaryTable.Rows
                            If (IgstPer = Vr("GSTPercent").ToString()) And (Vr("Type").ToString() = "IGST") Then
                                CgstExists = SummaryTable.Rows.IndexOf(Vr)
                                Dim TaxIGST As Decimal = CType(SummaryTable.Rows(CgstExists)("Amount"), Decimal)
                                Dim IgstCoal As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(IgstPer)) / 100
                                IgstTotal = IgstTotal + IgstCoal
                                IgstCoal = IgstCoal + TaxIGST
                                SummaryTable.Rows(CgstExists)("Amount") = Format(IgstCoal, "0.00")
                            End If
                        Next
                    Else
                        Dim IGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(IgstPer)) / 100
                        SummaryTable.Rows.Add("IGST", IgstPer, "Add IGST (" & IgstPer & "%)", Format(IGST, "0.00"))
                        IgstTotal = IgstTotal + IGST
                    End If
                    flagcgst = True
                Else
                    Dim IGST As Decimal = (CDec(r("TotalPrice").ToString()) * CDec(IgstPer)) / 100
                    SummaryTable.Rows.Add("IGST", IgstPer, "Add IGST (" & IgstPer & "%)", Format(IGST, "0.00"))
                    IgstTotal = IgstTotal + IGST
                End If

            End If
        Next

        ' Sorting before the cess, TCS, round-off, subtotal and total rows are added keeps only
        ' the tax rows in rate order. ToTable replaces SummaryTable with a new table in that
        ' order, so the later rows stay in the order they are added.
        SummaryTable.DefaultView.Sort = "GSTPercent ASC"
        SummaryTable = SummaryTable.DefaultView.ToTable()

        ' The cess row is added only when the aggregated cess is positive, and its GSTPercent is
        ' left blank.
        If CessTotal > 0 Then SummaryTable.Rows.Add("CESS", "", "Add Cess", Format(CessTotal, "0.00"))


        ' TCS applies only when the tax display setting is on and a TCS tax name is set. Otherwise
        ' TcsAmount stays at the 0 it was reset to above.
        If Defaults.ShowTax Then

            If TcsTaxName <> String.Empty Then

                ' Val turns a missing or non-numeric rate into 0, which takes the TCSPer > 0
                ' check's else branch and gives no TCS amount.
                Dim TCSPer As Decimal = Val(BillingData.GetTcsRate(TcsTaxName))

                Dim TCSAm As Decimal = 0

                If TCSPer > 0 Then
                    ' TCS is charged on gross plus each tax total rounded to 2 places. For
                    ' example, gross 1000 with CGST 90 and SGST 90 at a 1% rate gives 1180 × 1 /
                    ' 100 = 11.80.
                    TCSAm = Val(GrossAmount + Math.Round(CgstTotal, 2) + Math.Round(SgstTotal, 2) + Math.Round(IgstTotal, 2) + Math.Round(CessTotal, 2)) * TCSPer / 100
                Else
                    TCSAm = 0
                End If
                ' The amount is formatted with "N0", so 11.80 is stored and shown as 12. This
                ' whole-number value is what feeds the subtotal below.
                TcsAmount = Format(TCSAm, "N0")

                SummaryTable.Rows.Add("TCS", "", TcsTaxName + " (+)", Format(TCSAm, "N0"))

            End If

        End If

        ' Each tax total is rounded to 2 places before being added, so the bill total matches the
        ' rounded figures shown in the rows.
        Dim SubTotInc As Decimal = GrossAmount + Math.Round(CgstTotal, 2) + Math.Round(SgstTotal, 2) + Math.Round(IgstTotal, 2) + Math.Round(CessTotal, 2) + Math.Round(TcsAmount, 2)

        ' NetAmount is taken off and TaxAmount added back. Both are form fields set elsewhere and
        ' act as adjustments to the computed total.
        SubTotInc = SubTotInc - NetAmount
        SubTotInc = SubTotInc + TaxAmount

        SubTotInc = Math.Round(SubTotInc, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Math.Round on a Decimal rounds halves to even. 1234.40 becomes 1234 with "Round Off
            ' (-)" 0.40 and NoteRoundOff -0.40. 1234.60 becomes 1235 with "Round Off (+)" 0.60.
            ' 1234.50 becomes 1234.
            Dim RSubTotInc As Long = Convert.ToInt64(Math.Round(SubTotInc, 0))
            ' An amount already whole needs no round-off row, and NoteRoundOff stays 0.
            If (RSubTotInc = SubTotInc) Then
                NoteTotal = SubTotInc
            Else
                If (RSubTotInc < SubTotInc) Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(SubTotInc - RSubTotInc, "0.00"))
                    ' NoteRoundOff carries the sign, negative when rounding down and positive when
                    ' rounding up, while the row shows the magnitude with a (-) or (+) label.
                    NoteRoundOff = (SubTotInc - RSubTotInc) * (-1)
                End If
                If (RSubTotInc > SubTotInc) Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(RSubTotInc - SubTotInc, "0.00"))
                    NoteRoundOff = RSubTotInc - SubTotInc
                End If
                NoteTotal = RSubTotInc
            End If
        Else
            NoteTotal = SubTotInc
        End If

        ' The four values follow SummaryTable's column order: Type, GSTPercent, description and
        ' Amount. SUBTOTAL is gross before tax and goes in at position 0, so it sits above the tax
        ' rows.
        Dim Subrow As DataRow = SummaryTable.NewRow()
        Subrow(0) = "SUBTOTAL"
        Subrow(1) = ""
        Subrow(2) = "Sub Total"
        Subrow(3) = Format(GrossAmount, "0.00")
        SummaryTable.Rows.InsertAt(Subrow, 0)

        SummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(NoteTotal, "0.00"))

        TaxGrid.AutoGenerateColumns = False
        ' Column 1 of the grid is given the en-IN culture as its format provider.
        TaxGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        TaxGrid.DataSource = SummaryTable
        TaxGrid.ClearSelection()
        ' Scrolls to the last row so the TOTAL row is in view. The builder always adds SUBTOTAL
        ' and TOTAL, so RowCount is at least 2.
        TaxGrid.FirstDisplayedScrollingRowIndex = TaxGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Builds the summary for non-tax note types, or for GST when SelectedRowIndex is outside 0 and
    ''' 1. The tax totals are zeroed and never added to, so the total comes to GrossAmount −
    ''' NetAmount + TaxAmount. TcsAmount is neither reset nor used here.
    ''' </summary>
    Private Sub BuildTotalsOnly()
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        NoteRoundOff = 0

        ' With no tax rows, the table ends up as SUBTOTAL, an optional ROUND OFF and TOTAL.
        SummaryTable.Clear()

        GrossAmount = 0

        For Each r As DataRow In ItemsTable.Rows
            GrossAmount = GrossAmount + CDec(r("TotalPrice").ToString())
        Next

        Dim SubTotInc As Decimal = GrossAmount + CgstTotal + SgstTotal + IgstTotal

        SubTotInc = SubTotInc - NetAmount
        SubTotInc = SubTotInc + TaxAmount

        SubTotInc = Math.Round(SubTotInc, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Uses the same whole-number rounding and the same signed NoteRoundOff as the GST
            ' summary.
            Dim RSubTotInc As Long = Convert.ToInt64(Math.Round(SubTotInc, 0))
            If (RSubTotInc = SubTotInc) Then
                NoteTotal = SubTotInc
            Else
                If (RSubTotInc < SubTotInc) Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(SubTotInc - RSubTotInc, "0.00"))
                    NoteRoundOff = (SubTotInc - RSubTotInc) * (-1)
                End If
                If (RSubTotInc > SubTotInc) Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(RSubTotInc - SubTotInc, "0.00"))
                    NoteRoundOff = RSubTotInc - SubTotInc
                End If
                NoteTotal = RSubTotInc
            End If
        Else
            NoteTotal = SubTotInc
        End If

        ' Inserted at index 0 after the round-off row so SUBTOTAL stays first no matter which rows
        ' were added.
        Dim Subrow As DataRow = SummaryTable.NewRow()

        Subrow(0) = "SUBTOTAL"
        Subrow(1) = ""
        Subrow(2) = "Sub Total"
        Subrow(3) = Format(GrossAmount, "0.00")

        SummaryTable.Rows.InsertAt(Subrow, 0)
        SummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(NoteTotal, "0.00"))

        TaxGrid.AutoGenerateColumns = False
        TaxGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        TaxGrid.DataSource = SummaryTable
        TaxGrid.ClearSelection()
        TaxGrid.FirstDisplayedScrollingRowIndex = TaxGrid.RowCount - 1

    End Sub

    ''' <summary>
    ''' Bolds the first two cells of the SUBTOTAL and TOTAL rows. It looks up each row's Type
    ''' through SummaryTable.DefaultView, which after the builders' rebinding has no sort applied,
    ''' so view positions match grid rows.
    ''' </summary>
    Private Sub FormatSummaryCell(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles TaxGrid.CellFormatting
        ' Rows past the table's end are ignored, so any extra grid row the grid may show does not
        ' index past the view.
        If e.RowIndex < 0 OrElse e.RowIndex > SummaryTable.Rows.Count - 1 Then Return

        Dim Type As String = SummaryTable.DefaultView.Item(e.RowIndex)("Type").ToString()

        If Type = "SUBTOTAL" Then
            TaxGrid.Rows(e.RowIndex).Cells(0).Style.Font = SummaryBoldFont
            TaxGrid.Rows(e.RowIndex).Cells(1).Style.Font = SummaryBoldFont
        End If
        If Type = "TOTAL" Then
            TaxGrid.Rows(e.RowIndex).Cells(0).Style.Font = SummaryBoldFont
            TaxGrid.Rows(e.RowIndex).Cells(1).Style.Font = SummaryBoldFont
        End If

    End Sub

    ''' <summary>
    ''' When the client option is selected, leaving the mobile box fills the client fields from the
    ''' first active ClientRegister row with that trimmed number. If nothing matches, the fields
    ''' keep their current text.
    ''' </summary>
    Private Sub LoadClientByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave
        'Auto Fill data by Mobile No. If Client is registered
        If ClientRadioButton.Checked Then
            _connection.Open()
            Dim selectcommand As String = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim thisCommand As New SqlCeCommand(selectcommand, _connection)
            thisCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim thisReader As SqlCeDataReader = thisCommand.ExecuteReader()
            If thisReader.Read Then
                If Not thisReader.Item("FullName") Is DBNull.Value Then
                    ' The name is set with OnClientChanged detached, so filling the combo does not
                    ' start another client lookup. The handler is attached again right after.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = thisReader.Item("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                ' A null State leaves the combo as it was, while null GSTIN and Address clear
                ' their boxes.
                If Not thisReader.Item("State") Is DBNull.Value Then
                    StateComboBox.Text = thisReader.Item("State").ToString
                End If
                If Not thisReader.Item("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = thisReader.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not thisReader.Item("Address") Is DBNull.Value Then
                    AddressTextBox.Text = thisReader.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                ' The balance is looked up by the record's ClientId, not by the mobile number
                ' typed in.
                ShowClientBalance(thisReader.Item("ClientId").ToString)
            End If
            thisReader.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the client name box is left with both a mobile number and a name present. The name
    ''' is title-cased first, and that cased text is what gets matched. An existing name and number
    ''' pair passes. A number registered under a different name is rejected. An unknown number
    ''' registers a new customer.
    ''' </summary>
    Private Sub CheckClientUnique(sender As Object, e As EventArgs) Handles ClientComboBox.Leave
        If ClientRadioButton.Checked And Trim(MobileTextBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))
            _connection.Open()
            Dim selectcommand As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim thisCommand As New SqlCeCommand(selectcommand, _connection)
            thisCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            thisCommand.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            Dim thisReader As SqlCeDataReader = thisCommand.ExecuteReader()
            ' No active client has this exact name and number together, so the number alone is
            ' checked next. The first reader is closed before the second command runs on the same
            ' connection.
            If Not thisReader.Read Then
                thisReader.Close()
                selectcommand = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim chkCommand As New SqlCeCommand(selectcommand, _connection)
                chkCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                thisReader = chkCommand.ExecuteReader()
                If thisReader.Read Then
                    thisReader.Close()
                    _connection.Close()
                    ' Focus goes back to the name box before the warning, so the user lands on the
                    ' field to change.
                    ClientComboBox.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                Else
                    thisReader.Close()
                    _connection.Close()
                    ' The reader and connection are closed before SaveNewCustomer is called with
                    ' "NAME".
                    SaveNewCustomer("NAME")
                End If
            Else
                thisReader.Close()
                _connection.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts active clients whose FullName starts with the typed text, using LIKE with a trailing
    ''' %, and branches on the count. The item inputs are reset first, even when no client is found.
    ''' </summary>
    Private Sub SearchClientByName()
        If Trim(ClientComboBox.Text) = "" Then Return
        ResetItemInputs()

        Dim CliCount As Integer
        _connection.Open()

        Dim selectcommand As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
        Dim thisCommand As New SqlCeCommand(selectcommand, _connection)
        ' Only the % wildcard is appended. Any % or _ that the user types is also treated as a
        ' LIKE wildcard.
        thisCommand.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) & "%")
        Dim thisReader As SqlCeDataReader = thisCommand.ExecuteReader()

        If thisReader.Read() Then
            If Not thisReader.Item("Expr1") Is DBNull.Value Then
                CliCount = thisReader.Item("Expr1").ToString
                ' When more than one name matches, ProductDescription and IsGuestSale are set and
                ' SelectCustomerForm is shown owned by this form. The reader and connection are
                ' closed here because this branch returns early.
                If CliCount > 1 Then
                    ProductDescription = Trim(ClientComboBox.Text)
                    IsGuestSale = True
                    My.Forms.SelectCustomerForm.Show(Me)
                    thisReader.Close()
                    _connection.Close()
                    Return
                ElseIf CliCount = 1 Then
                    ' A single prefix match loads the client by the exact typed text, while the
                    ' count reader is still open on this connection. LoadClientByName compares
                    ' FullName with =, so a name that only starts with the text loads no record.
                    LoadClientByName(Trim(ClientComboBox.Text))
                End If
            End If
        Else
            thisReader.Close()
            _connection.Close()
            Return
        End If
        thisReader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Fills the client fields from the record with the given ClientId. Unlike the mobile and name
    ''' lookups, the query has no Deleted filter. An empty id does nothing and leaves the connection
    ''' untouched.
    ''' </summary>
    Friend Sub LoadClientById(cId As String)
        If cId <> "" Then
            _connection.Open()
            Dim selectcommand As String = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim thisCommand As New SqlCeCommand(selectcommand, _connection)
            thisCommand.Parameters.AddWithValue("Id", cId)
            Dim thisReader As SqlCeDataReader = thisCommand.ExecuteReader()
            If thisReader.Read() Then
                If Not thisReader.Item("FullName") Is DBNull.Value Then
                    ' OnClientChanged is detached while setting the name, as in
                    ' LoadClientByMobile, so loading by id does not fire another client lookup.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = thisReader.Item("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                If Not thisReader.Item("Address") Is DBNull.Value Then
                    AddressTextBox.Text = thisReader.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If Not thisReader.Item("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = thisReader.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not thisReader.Item("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = thisReader.Item("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If Not thisReader.Item("State") Is DBNull.Value Then
                    StateComboBox.Text = thisReader.Item("State").ToString
                End If
                ' The balance is shown for the id passed in, and only when a record was found.
                ShowClientBalance(cId)
            End If
            thisReader.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the client fields from the first active ClientRegister row whose FullName equals the
    ''' given text exactly. It neither opens nor closes _connection, so the caller must have it
    ''' open, as SearchClientByName does.
    ''' </summary>
    Friend Sub LoadClientByName(cln As String)
        If cln <> "" Then
            Dim selectcommand As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim thisCommand As New SqlCeCommand(selectcommand, _connection)
            thisCommand.Parameters.AddWithValue("Name", cln)
            Dim thisReader As SqlCeDataReader = thisCommand.ExecuteReader()
            If thisReader.Read Then
                ' Here the name is set without detaching OnClientChanged, unlike
                ' LoadClientByMobile and LoadClientById.
                If Not thisReader.Item("FullName") Is DBNull.Value Then ClientComboBox.Text = thisReader.Item("FullName").ToString
                If Not thisReader.Item("Address") Is DBNull.Value Then
                    AddressTextBox.Text = thisReader.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If Not thisReader.Item("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = thisReader.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not thisReader.Item("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = thisReader.Item("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If Not thisReader.Item("State") Is DBNull.Value Then
                    StateComboBox.Text = thisReader.Item("State").ToString
                End If
                ' ClientId is read without a DBNull check before its balance is shown.
                ShowClientBalance(thisReader.Item("ClientId").ToString())
            End If
            thisReader.Close()
        End If
    End Sub

End Class
