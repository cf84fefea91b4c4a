' Reopens a held invoice in this form and also handles the form's smaller dialogs and field
' updates. LoadHoldTransaction resets the form, reads the header row from HoldDocuments into
' controls and fields, reads the lines from HoldParticulars into _itemsTable, and binds the grid.
' It then generates a fresh invoice number, applies the tax layout, and finally calls
' DeleteHoldTransaction to remove the hold records in one transaction. _connection is opened and
' closed around each step, so it must be closed when these methods start. The remaining handlers
' work on shared fields: shipping values (with _reportHeader and _reportFooter holding address and
' city), _lookupType for price history, and due dates computed from the invoice date.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class InvoiceForm
    Inherits Form

#Region "Open Bill In Tab From Hold Page"
    ''' <summary>
    ''' Opens _connection itself, so it must be closed on entry. If no header row matches, the
    ''' method returns with the form reset, nothing loaded and the hold kept. A failure while
    ''' reading the header closes the reader and connection and rethrows, so the hold is also kept.
    ''' </summary>
    Friend Sub LoadHoldTransaction(ByVal holdtrid As String)
        ' Resetting first means any field the hold row leaves null keeps its reset value instead
        ' of a value from the previous invoice.
        ResetInvoiceForm()
        _connection.Open()
        Dim saved_on_tran_rate As String = String.Empty
        Dim saved_on_tran_qty As String = String.Empty
        Dim saved_on_tran_amt As String = String.Empty
        ' Getting Header Data
        Dim str = "Select * from HoldDocuments where Id = @Id"
        Dim cmd As New SqlCeCommand(str, _connection)
        cmd.Parameters.AddWithValue("Id", holdtrid)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        Try
        ' Only the first row is used; Id is expected to identify a single hold.
        If dr.Read Then
            If IsDBNull(dr.Item("SoldBy")) = False Then
                Me.SoldByComboBox.SelectedValue = dr.Item("SoldBy").ToString
            End If
            If IsDBNull(dr.Item("InvoiceType")) = False Then
                ' The handler is detached while the index is set so OnTaxTypeChanged does not run
                ' during loading, then reattached. The client and discount boxes below use the
                ' same pattern.
                RemoveHandler Me.TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                ' FindStringExact returns -1 when the stored type is not in the list, which leaves
                ' the combo with no selection.
                Me.TypeComboBox.SelectedIndex = Me.TypeComboBox.FindStringExact(dr.Item("InvoiceType"))
                ' CurrentVoucherId is what GenerateInvoiceNumber receives at the end of this
                ' method.
                Me.CurrentVoucherId = dr.Item("InvoiceType").ToString
                AddHandler Me.TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
            End If
            If IsDBNull(dr.Item("MobileNo")) = False Then
                Me.MobileTextBox.Text = dr.Item("MobileNo").ToString
            End If
            ' A non-null AccountId marks a customer-account bill: the name goes into ClientCombo
            ' and the account balance is shown. Without it, the bill is treated as cash and the
            ' name goes into the free-text ClientBox.
            If IsDBNull(dr.Item("AccountId")) = False Then
                Me.BillToComboBox.SelectedItem = "Customer A/c"
                If IsDBNull(dr.Item("ClientName")) = False Then
                    RemoveHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    Me.ClientCombo.Text = dr.Item("ClientName").ToString
                    AddHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    Dim supname = dr.Item("ClientName").ToString
                    ShowAccountBalance(dr.Item("AccountId").ToString)
                End If
            Else
                Me.BillToComboBox.SelectedItem = "Cash A/c"
                If IsDBNull(dr.Item("ClientName")) = False Then
                    Me.ClientBox.Text = dr.Item("ClientName").ToString
                    Dim supname = dr.Item("ClientName").ToString
                End If
            End If
            ' _isSameState is only updated when ClientState is present. It is true when the state
            ' text exactly equals Defaults.SmtpHost; otherwise it keeps its reset value.
            If IsDBNull(dr.Item("ClientState")) = False Then
                Me.StateComboBox.Text = dr.Item("ClientState").ToString
                If Defaults.SmtpHost = StateComboBox.Text Then
                    Me._isSameState = True
                Else
                    Me._isSameState = False
                End If
            End If
            If IsDBNull(dr.Item("Address")) = False Then
                Me.AddressTextBox.Text = dr.Item("Address").ToString
            End If
            If IsDBNull(dr.Item("ClientGSTIN")) = False Then
                Me.ClientGstinTextBox.Text = dr.Item("ClientGSTIN").ToString
            End If
            If IsDBNull(dr.Item("DeliveryTerms")) = False Then
                Me.DeliveryTermsBox.Text = dr.Item("DeliveryTerms").ToString
            End If
            If IsDBNull(dr.Item("Remarks")) = False Then
                Me.RemarksBox.Text = dr.Item("Remarks").ToString
            End If
            ' The shipping tax rate is read only when a shipping amount exists.
            If IsDBNull(dr.Item("ShippingAmt")) = False Then
                Me.ShippingAmountBox.Text = dr.Item("ShippingAmt").ToString
                If IsDBNull(dr.Item("ShippingTaxRate")) = False Then
                    Me.ShippingTaxBox.Text = dr.Item("ShippingTaxRate").ToString
                End If
            End If
            ' The reference is restored only when both columns are non-null, and the selector is
            ' always set to "Reference No." whatever DocReference holds.
            If IsDBNull(dr.Item("DocReference")) = False Then
                If IsDBNull(dr.Item("DocReferenceNo")) = False Then
                    Me.ReferenceCombo.SelectedItem = "Reference No."
                    Me.ReferenceBox.Text = dr.Item("DocReferenceNo").ToString
                End If
            End If
            If IsDBNull(dr.Item("ShippingCessRate")) = False Then
                Me.ShippingCessRate = dr.Item("ShippingCessRate").ToString
            End If
            ' When the column is null and the field is still empty after the reset, the field
            ' falls back to Defaults.DefaultDiscount. Both comparisons test the same empty value.
            If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then
                ShippingCessRate = Defaults.DefaultDiscount
            End If
            ' DocLinkId is read only when a DocLinkType is present.
            If IsDBNull(dr.Item("DocLinkType")) = False Then
                Me.DocLinkType = dr.Item("DocLinkType").ToString
                If IsDBNull(dr.Item("DocLinkId")) = False Then
                    Me.DocLinkId = dr.Item("DocLinkId").ToString
                End If
            End If
            ' The picker's allowed range becomes 90 days before to 365 days after the stored date,
            ' so a stored date D accepts D-90 through D+365.
            If IsDBNull(dr.Item("TranDate")) = False Then
                Me.InvoiceDatePicker.Value = dr.Item("TranDate")
                Me.InvoiceDatePicker.MinDate = AppUtilities.AddDaysTo(dr.Item("TranDate"), -90)
                Me.InvoiceDatePicker.MaxDate = AppUtilities.AddDaysTo(dr.Item("TranDate"), 365)
            End If
            ' "PERCENTAGE" fills the percent box and "AMOUNT" fills the amount box. Any other
            ' value leaves both boxes untouched. Handlers are detached so totals are not
            ' recalculated while the grid is still empty.
            If IsDBNull(dr.Item("DiscountType")) = False Then
                If dr.Item("DiscountType") = "PERCENTAGE" Then
                    If IsDBNull(dr.Item("DiscountVal")) = False Then
                        RemoveHandler Me.AllDiscountBox.TextChanged, AddressOf OnDiscountPercentChanged2
                        Me.AllDiscountBox.Text = dr.Item("DiscountVal")
                        AddHandler Me.AllDiscountBox.TextChanged, AddressOf OnDiscountPercentChanged2
                    End If
                End If
                If dr.Item("DiscountType") = "AMOUNT" Then
                    If IsDBNull(dr.Item("DiscountVal")) = False Then
                        RemoveHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                        Me.AllDiscountAmountBox.Text = dr.Item("DiscountVal")
                        AddHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                    End If
                End If
            End If
            If IsDBNull(dr.Item("DueDate")) = False Then
                Me.DueDatePicker.Value = dr.Item("DueDate")
            End If
            ' Every shipping field from here on is set to an empty string when its column is null,
            ' so no value survives from earlier state. EditShippingAddress and
            ' UpdateShippingTooltip read these fields back.
            If IsDBNull(dr.Item("ShippingName")) = False Then
                Me.ShipClientName = dr.Item("ShippingName").ToString
            Else
                Me.ShipClientName = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingAddress")) = False Then
                ' _reportHeader carries the shipping address.
                Me._reportHeader = dr.Item("ShippingAddress").ToString
            Else
                Me._reportHeader = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingCity")) = False Then
                ' _reportFooter carries the shipping city.
                Me._reportFooter = dr.Item("ShippingCity").ToString
            Else
                Me._reportFooter = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingState")) = False Then
                Me.ShipState = dr.Item("ShippingState").ToString
            Else
                Me.ShipState = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingContactNo")) = False Then
                Me.ShipContactNo = dr.Item("ShippingContactNo").ToString
            Else
                Me.ShipContactNo = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingPinCode")) = False Then
                Me.ShipPin = dr.Item("ShippingPinCode").ToString
            Else
                Me.ShipPin = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingReferenceNo")) = False Then
                Me.DeliveryNoteNo = dr.Item("ShippingReferenceNo").ToString
            Else
                Me.DeliveryNoteNo = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingVehicleNo")) = False Then
                Me.ShippingVehicleNo = dr.Item("ShippingVehicleNo").ToString
            Else
                Me.ShippingVehicleNo = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingMethod")) = False Then
                Me.Shipping = dr.Item("ShippingMethod").ToString
            Else
                Me.Shipping = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingTransporter")) = False Then
                Me.ShippingTransporter = dr.Item("ShippingTransporter").ToString
            Else
                Me.ShippingTransporter = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingTransporterGSTIN")) = False Then
                Me.ShippingTransporterGSTIN = dr.Item("ShippingTransporterGSTIN").ToString
            Else
                Me.ShippingTransporterGSTIN = String.Empty
            End If
            If IsDBNull(dr.Item("ShippingMisc")) = False Then
                Me.Misc = dr.Item("ShippingMisc").ToString
            Else
                Me.Misc = String.Empty
            End If
            ' TCS is applied only when Defaults.ShowTax is on.
            If IsDBNull(dr.Item("TCS")) = False Then
                If Defaults.ShowTax Then
                    Me.TcsCombo.SelectedIndex = Me.TcsCombo.FindStringExact(dr.Item("TCS"))
                End If
            End If
            ' The PO number is cleared when null, but PoDatePicker keeps its current value when
            ' PODate is null.
            If IsDBNull(dr.Item("POOrderNo")) = False Then
                Me.PoOrderTextBox.Text = dr.Item("POOrderNo").ToString
            Else
                Me.PoOrderTextBox.Text = ""
            End If
            If IsDBNull(dr.Item("PODate")) = False Then
                Me.PoDatePicker.Value = CDate(dr.Item("PODate"))
            End If
            If IsDBNull(dr.Item("EWayBillNo")) = False Then
                Me.EwayBillNoTextBox.Text = dr.Item("EWayBillNo").ToString
            Else
                Me.EwayBillNoTextBox.Text = ""
            End If
        Else
            dr.Close()
            _connection.Close()
            Return
        End If
        Catch
            dr.Close()
            _connection.Close()
            Throw
        End Try
        ' The reader must be closed before more work is done. _connection stays open until after
        ' the lines are filled.
        dr.Close()
        ' Getting Particular Items Data
        str = "SELECT * from HoldParticulars where HoldTranId = @Id Order By Id ASC"
        Dim dt As DataTable = New DataTable
        ' The lines are read through a separate connection built from _connectionString and
        ' disposed by the Using blocks.
        Using con As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using sdr As SqlCeCommand = New SqlCeCommand(str, con)
                sdr.Parameters.AddWithValue("@Id", holdtrid)
                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(sdr)
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        _connection.Close()
        Dim srn As Integer = 1
        Dim item_id As String = String.Empty
        Dim item_name As String = String.Empty
        Dim unit_ As String = String.Empty
        Dim qty_ As String = String.Empty
        Dim rate_ As String = String.Empty
        Dim disc_ As String = String.Empty
        Dim amount_ As String = String.Empty
        Dim cgrt_ As String = String.Empty
        Dim sgrt_ As String = String.Empty
        Dim igrt_ As String = String.Empty
        Dim desc_ As String = String.Empty
        Dim serl_ As String = String.Empty
        Dim mrp_ As String = String.Empty
        Dim exp_ As String = String.Empty
        Dim Crt_ As String = String.Empty
        Dim frm_ As String = String.Empty
        Dim amt_ As String = String.Empty
        Dim form_qty As String = String.Empty
        ' Each particulars row adds one row to _itemsTable. The locals are reset each pass so a
        ' null column cannot carry a previous line's value.
        For Each dr1 As DataRow In dt.Rows
            item_id = String.Empty
            item_name = String.Empty
            unit_ = String.Empty
            qty_ = String.Empty
            rate_ = String.Empty
            disc_ = String.Empty
            amount_ = String.Empty
            cgrt_ = String.Empty
            sgrt_ = String.Empty
            igrt_ = String.Empty
            desc_ = String.Empty
            serl_ = String.Empty
            mrp_ = String.Empty
            exp_ = String.Empty
            Crt_ = String.Empty
            frm_ = String.Empty
            form_qty = String.Empty
            ' ToString on a DBNull value gives "", so null columns become empty strings here.
            item_id = dr1("ItemId").ToString
            item_name = dr1("ItemName").ToString
            unit_ = dr1("Unit").ToString
            qty_ = dr1("Qty").ToString
            rate_ = dr1("SalePrice").ToString
            disc_ = dr1("Discount").ToString
            amount_ = dr1("Amount").ToString
            cgrt_ = dr1("CGSTRate").ToString
            sgrt_ = dr1("SGSTRate").ToString
            igrt_ = dr1("IGSTRate").ToString
            desc_ = dr1("Description").ToString
            serl_ = dr1("SerialNo").ToString
            mrp_ = dr1("MRP").ToString
            Crt_ = dr1("CessRate").ToString
            frm_ = dr1("UIUoM").ToString
            form_qty = dr1("UIQty").ToString
            ' The display unit and display quantity fall back to Unit and Qty when they are null
            ' or empty. For example, a null UIQty with Qty "5" gives form_qty "5".
            If dr1("UIUoM") Is DBNull.Value Then
                frm_ = unit_
            ElseIf dr1("UIUoM").ToString = "" Then
                frm_ = unit_
            End If
            If dr1("UIQty") Is DBNull.Value Then
                form_qty = qty_
            ElseIf dr1("UIQty").ToString = "" Then
                form_qty = qty_
            End If
            If dr1("ExpiryDate") IsNot DBNull.Value Then
                exp_ = dr1("ExpiryDate").ToString
            End If
            Dim pdesc As String = String.Empty
            ' The print description is the item name alone when there is no description. With
            ' ShowBarcode on, the description is always added on a new line. Otherwise it is added
            ' only if IsPrintDescEnabled allows it for this item.
            If desc_ = "" Then
                pdesc = item_name
            Else
                If Defaults.ShowBarcode Then
                    pdesc = item_name & Environment.NewLine & desc_
                Else
                    If AppUtilities.IsPrintDescEnabled(item_id) = False Then
                        pdesc = item_name
                    Else
                        pdesc = item_name & Environment.NewLine & desc_
                    End If
                End If
            End If
            Dim contin_ser As Boolean = False
            ' The serial number is added on a new line after SerialNoLabel, only for items set to
            ' print serials.
            If serl_ <> "" AndAlso AppUtilities.IsPrintSerialEnabled(item_id) Then
                contin_ser = True
                pdesc += Environment.NewLine & SerialNoLabel & serl_
            End If
            ' Expiry is added only when ShowUnitColumn is on, an expiry exists and the item prints
            ' expiry. It goes on the serial line if a serial was added, otherwise on its own line,
            ' formatted as dd/MMM/yyyy.
            If Defaults.ShowUnitColumn AndAlso exp_ <> String.Empty AndAlso AppUtilities.IsPrintExpiryEnabled(item_id) Then
                If contin_ser Then
                    pdesc += " " & "Expiry Date : " & Format(CDate(exp_), "dd/MMM/yyyy")
                Else
                    pdesc += Environment.NewLine & "Expiry Date : " & Format(CDate(exp_), "dd/MMM/yyyy")
                End If
            End If
            ' The net rate applies the percent discount to the rate. For example, rate 250 with
            ' discount 10 gives 25 off, so 225, rounded to 225.00. An empty or zero discount keeps
            ' the rate string unchanged.
            If disc_ = String.Empty OrElse Val(disc_) = 0 Then
                amt_ = rate_
            Else
                Dim rateValue As Decimal
                rateValue = Val(rate_) * Val(disc_) / 100
                rateValue = Val(rate_) - rateValue
                amt_ = Decimal.Round(rateValue, 2)
            End If
            ' The array order must match the column order of _itemsTable. CInt and CDec require a
            ' numeric item id, rate and net rate. Val turns an empty MRP into 0, and the literal 0
            ' fills one column for every loaded line.
            _itemsTable.Rows.Add(New [Object]() {srn, CInt(item_id), item_name, unit_, qty_, CDec(rate_), amount_, cgrt_, sgrt_, igrt_, disc_, desc_, pdesc, serl_, CDec(amt_), Val(mrp_), exp_, Crt_, 0, frm_, form_qty})
            ' srn starts at 1, so lines are numbered 1, 2, 3 in Id order.
            srn = srn + 1
        Next
        ' Binding raises DataBindingComplete, whose handler OnParticularsBound recalculates the
        ' total quantity label.
        Me.ItemsGridView.DataSource = _itemsTable
        Me.ItemsGridView.ClearSelection()
        ' The reopened hold gets a newly generated number for its voucher type; no stored number
        ' is reused.
        GenerateInvoiceNumber(Me.CurrentVoucherId)
        ApplyTaxModeLayout()
        ' The hold is deleted only after the form is fully loaded. From then on, the held data
        ' exists only in this form.
        DeleteHoldTransaction(holdtrid)
    End Sub
    ''' <summary>
    ''' Deletes the header and then its lines inside one SqlCe transaction on _connection. If either
    ''' delete fails, the transaction is rolled back, an error box is shown, the first 250
    ''' characters of the exception are logged, and the method returns. The commit is reached only
    ''' when both deletes succeed.
    ''' </summary>
    Private Sub DeleteHoldTransaction(ByVal holdtrid As String)
        _connection.Open()
        ' Both commands share this transaction, which needs the connection opened just above.
        Dim trana As SqlCeTransaction = _connection.BeginTransaction()
        Using cmd As New SqlCeCommand()
            cmd.Transaction = trana
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Delete from HoldDocuments where Id = @Id"
            cmd.Parameters.AddWithValue("@Id", holdtrid)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trana.Rollback()
                Catch ex2 As Exception
                    ' A failed rollback is logged under its own tag, "Hold Delete RB", before
                    ' returning.
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete")
                Return
            End Try
        End Using
        ' Removes every line whose HoldTranId matches, in the same transaction as the header
        ' delete.
        Using cmd As New SqlCeCommand()
            cmd.Transaction = trana
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Delete from HoldParticulars where HoldTranId = @Id"
            cmd.Parameters.AddWithValue("@Id", holdtrid)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trana.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete 2")
                Return
            End Try
        End Using
        ' CommitMode.Immediate writes the commit to the database file at once instead of deferring
        ' it.
        trana.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The default button is No (Button2), so pressing Enter does not reset. On Yes, both the
    ''' invoice and the item entry fields are cleared.
    ''' </summary>
    Private Sub ConfirmReset(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        If MessageBox.Show("Are you sure to reset the current transaction?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If
        ResetInvoiceForm()
        ClearItemInputs()
    End Sub
    Private Sub ShowHelpWindow(ByVal sender As Object, ByVal e As EventArgs) Handles SearchHoldButton.Click
        ' The held-invoice list is shown only when hidden, so repeated clicks do not show it again.
        If My.Forms.HoldInvoicesForm.Visible = False Then
            ' Passing Me makes this form the owner of the held-invoice list.
            My.Forms.HoldInvoicesForm.Show(Me)
        End If
    End Sub
    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        ' The item text is passed through DashboardForm.DocumentType, and DocumentNumber tells the
        ' shared dialog which mode opened it. A blank item opens nothing.
        If Trim(Me.ItemTextBox.Text) <> "" Then
            My.Forms.DashboardForm.DocumentType = Trim(Me.ItemTextBox.Text)
            My.Forms.DashboardForm.DocumentNumber = "Invoice Pro"
            Dim form As New AreaCalculatorForm
            form.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' Quantity is length × width × count, rounded to 2 decimals. For example, 12.5 × 8 × 2 gives
    ''' 200. Nothing changes unless both dimensions are non-blank, and Val treats non-numeric text
    ''' as 0. When lbl is true, the description is written using the unit from UomComboBox: SQF as
    ''' feet, SQY as yards, SQM as metres, anything else without a unit. When lbl is false, the
    ''' description is cleared.
    ''' </summary>
    Friend Sub UpdateDimensionLabel(ByVal softxt As String, ByVal rata As String, ByVal qty As String, ByVal lbl As Boolean)
        If Trim(softxt) <> "" And Trim(rata) <> "" Then
            QtyTextBox.Text = AppUtilities.FormatAmount(Math.Round(Val(softxt) * Val(rata) * Val(qty), 2))
            If lbl = True Then
                Dim measureUnit As String = UomComboBox.Text
                Select Case measureUnit
                    Case "SQF"
                        ProductDescriptionBox.Text = "Dimension/Size : " & softxt & " FT" & " x " & rata & " FT" & "   Quantity : " & qty
                    Case "SQY"
                        ProductDescriptionBox.Text = "Dimension/Size : " & softxt & " YARD" & " x " & rata & " YARD" & "   Quantity : " & qty
                    Case "SQM"
                        ProductDescriptionBox.Text = "Dimension/Size : " & softxt & " METRE" & " x " & rata & " METRE" & "   Quantity : " & qty
                    Case Else
                        ProductDescriptionBox.Text = "Dimension/Size : " & softxt & " x " & rata & "   Quantity : " & qty
                End Select
            Else
                ProductDescriptionBox.Text = ""
            End If
            QtyTextBox.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Seeds the dialog with the current shipping fields and, for customer-account bills, the
    ''' client id found from name and mobile. Values are copied back only on OK. The link text and
    ''' tooltip are refreshed either way.
    ''' </summary>
    Private Sub EditShippingAddress(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ShippingLink.LinkClicked
        Dim fform As New ShippingAddressForm
        fform._savedName = ShipClientName
        fform._savedAddress = _reportHeader
        fform._savedCity = _reportFooter
        fform._savedState = ShipState
        fform._savedPin = ShipPin
        fform._savedContact = ShipContactNo
        If Me.BillToComboBox.SelectedItem = "Customer A/c" Then
            Dim tmp_cus_add As String = String.Empty
            tmp_cus_add = FindClientId(Trim(Me.ClientCombo.Text), Trim(Me.MobileTextBox.Text))
            fform._clientId = tmp_cus_add
        End If
        Dim d As DialogResult = fform.ShowDialog
        If d = DialogResult.OK Then
            ShipClientName = fform._savedName
            _reportHeader = fform._savedAddress
            _reportFooter = fform._savedCity
            ShipState = fform._savedState
            ShipPin = fform._savedPin
            ShipContactNo = fform._savedContact
        End If
        ' A non-empty shipping name is what marks an address as added.
        If ShipClientName <> String.Empty Then
            Me.ShippingLink.Text = "Shipping Address Added "
            UpdateShippingTooltip()
        Else
            Me.ShippingLink.Text = "Shipping Address"
            Me.HintProvider.SetToolTip(Me.ShippingLink, "Click here to add shipping address")
        End If
    End Sub
    ''' <summary>
    ''' Builds a multi-line tooltip. Name and Address lines always appear; City, State, PIN and
    ''' Contact No appear only when non-empty.
    ''' </summary>
    Private Sub UpdateShippingTooltip()
        Dim toolstrip As String = "Name : " & ShipClientName
        toolstrip += Environment.NewLine & "Address : " & _reportHeader
        If _reportFooter <> String.Empty Then
            toolstrip += Environment.NewLine & "City : " & _reportFooter
        End If
        If ShipState <> String.Empty Then
            toolstrip += Environment.NewLine & "State : " & ShipState
        End If
        If ShipPin <> String.Empty Then
            toolstrip += Environment.NewLine & "PIN : " & ShipPin
        End If
        If ShipContactNo <> String.Empty Then
            toolstrip += Environment.NewLine & "Contact No : " & ShipContactNo
        End If
        Me.HintProvider.SetToolTip(Me.ShippingLink, toolstrip)
    End Sub
    ''' <summary>
    ''' The item text and the "Expert Invoice" mode are passed through DashboardForm for the dialog
    ''' to read. Focus returns to the due date after the dialog closes.
    ''' </summary>
    Private Sub CreditPeriodLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CreditPeriodLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = Trim(Me.ItemTextBox.Text)
        My.Forms.DashboardForm.DocumentNumber = "Expert Invoice"
        Dim fform As New SalePriceForm
        fform.ShowDialog(Me)
        Me.DueDatePicker.Focus()
    End Sub
    ''' <summary>
    ''' The due date is the invoice date plus the given days. For example, "30" moves it 30 days
    ''' later, and non-numeric text gives 0, so the same day.
    ''' </summary>
    Friend Sub SetDueDateFromDays(ByVal days As String)
        Me.DueDatePicker.Value = Me.InvoiceDatePicker.Value.AddDays(Val(days))
        Me.DueDatePicker.Focus()
    End Sub
    ''' <summary>
    ''' Records that the item tax dropdown has been closed.
    ''' </summary>
    Private Sub MarkItemTaxListClosed(sender As Object, e As EventArgs) Handles ItemTaxBox.DropDownClosed
        _itemTaxListClosed = True
    End Sub
    ''' <summary>
    ''' Records that the cess dropdown has been closed.
    ''' </summary>
    Private Sub MarkCessListClosed(sender As Object, e As EventArgs) Handles CessBox.DropDownClosed
        _cessListClosed = True
    End Sub
    Private Sub OnParticularsBound(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles ItemsGridView.DataBindingComplete
        UpdateTotalQty()
    End Sub
    ''' <summary>
    ''' Sums UIQty over all loaded lines. A whole total shows with N0 and decimal totals with N2,
    ''' both using Indian digit grouping. For example, 1234567 shows as 12,34,567, and 2.25 shows as
    ''' 2.25.
    ''' </summary>
    Private Sub UpdateTotalQty()
        Dim total As Decimal = 0
        For Each drw As DataRow In _itemsTable.Rows
            total += Val(drw("UIQty"))
        Next
        If total = Convert.ToInt32(total) Then
            Me.TotalQtyLabel.Text = "Total Qty.: " + total.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        Else
            Me.TotalQtyLabel.Text = "Total Qty.: " + total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub
    ''' <summary>
    ''' Opens the shipping details dialog pre-filled with the current values and "PRO INVOICE" as
    ''' the document type. Nothing is read back from it afterwards.
    ''' </summary>
    Private Sub MoreOptionsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoreOptionsButton.Click
        Dim frm As New ShippingInfoForm With {
            ._documentType = "PRO INVOICE",
            ._deliveryNote = DeliveryNoteNo,
            ._vehicleNo = ShippingVehicleNo,
            ._shippingMethod = Shipping,
            ._transporterName = ShippingTransporter,
            ._transporterGstin = ShippingTransporterGSTIN,
            ._miscellaneous = Misc
        }
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' On entering the price box, shows this client's past sale history for the typed item.
    ''' </summary>
    Private Sub LoadClientItemSuggestions(sender As Object, e As EventArgs) Handles SalePriceTextBox.Enter
        If Trim(Me.ItemTextBox.Text) <> "" Then
            ShowSuggestions("SALEITEMCLIENT", FindClientId(Trim(Me.ClientCombo.Text), Trim(Me.MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(Me.ItemTextBox.Text)))
        End If
    End Sub
    ''' <summary>
    ''' Leaving the price box always hides the history grid.
    ''' </summary>
    Private Sub HideSuggestions(sender As Object, e As EventArgs) Handles SalePriceTextBox.Leave
        Me.TransactionsGrid.Visible = False
    End Sub
    ''' <summary>
    ''' Acts only when item history is enabled on DashboardForm and the typed item name exists;
    ''' otherwise the grid's visibility is left as it is. The grid is 19 pixels per row plus 21, so
    ''' 3 rows give 78 pixels, and it sits 24 pixels below the price box. The third argument
    ''' receives a product id.
    ''' </summary>
    Private Sub ShowSuggestions(ByVal srctyp As String, ByVal cuscode As String, ByVal txt As String)
        If My.Forms.DashboardForm.ShowItemHistory = True AndAlso DatabaseChecks.ProductNameExists(Trim(Me.ItemTextBox.Text)) Then
            Dim itmdtt As DataTable = BillingData.GetItemHistory(srctyp, txt, cuscode)
            If itmdtt.Rows.Count > 0 Then
                Me.TransactionsGrid.RowTemplate.Height = 19
                Me.TransactionsGrid.DataSource = itmdtt
                Me.TransactionsGrid.Height = 19 * itmdtt.Rows.Count + 21
                Me.TransactionsGrid.Location = New Point(Me.SalePriceTextBox.Location.X, Me.SalePriceTextBox.Location.Y + 24)
                Me.TransactionsGrid.Visible = True
                Me.TransactionsGrid.ClearSelection()
            Else
                Me.TransactionsGrid.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Up or Down switches between client-specific history and general history. _lookupType
    ''' remembers the last mode, so any value other than "SALEITEM" leads to the general view.
    ''' e.Handled stops the box's default arrow-key handling.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SalePriceTextBox.KeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            If Trim(Me.ItemTextBox.Text) <> "" Then
                If _lookupType = "SALEITEM" Then
                    ShowSuggestions("SALEITEMCLIENT", FindClientId(Trim(Me.ClientCombo.Text), Trim(Me.MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(Me.ItemTextBox.Text)))
                    _lookupType = "SALEITEMCLIENT"
                Else
                    ShowSuggestions("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(Me.ItemTextBox.Text)))
                    _lookupType = "SALEITEM"
                End If
            End If
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the id caption and length per payment mode and clears the id each time: Cheque allows
    ''' 10 characters, Card Payment 5, and the others 20. Cash disables the box without changing
    ''' MaxLength. No selection or an unlisted mode falls to the last branch.
    ''' </summary>
    Private Sub OnPaymentModeChanged(sender As Object, e As EventArgs) Handles PaymentModeBox2.SelectedIndexChanged
        Dim enableddisabled As Object
        enableddisabled = Me.PaymentModeBox2.SelectedItem
        If enableddisabled = "Cash" Then
            Me.TransactionIdCaption2.Text = "Txn. ID"
            Me.TransactionIdBox2.Enabled = False
            Me.TransactionIdBox2.Text = ""
        ElseIf enableddisabled = "Cheque" Then
            Me.TransactionIdCaption2.Text = "Cheq. No."
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.MaxLength = 10
            Me.TransactionIdBox2.Text = ""
        ElseIf enableddisabled = "Card Payment" Then
            Me.TransactionIdCaption2.Text = "Last 5 Digit"
            Me.TransactionIdBox2.MaxLength = 5
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.Text = ""
        ElseIf enableddisabled = "Mobile Wallet" Then
            Me.TransactionIdCaption2.Text = "Txn. ID"
            Me.TransactionIdBox2.MaxLength = 20
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.Text = ""
        ElseIf enableddisabled = "Demand Draft" Then
            Me.TransactionIdCaption2.Text = "D.D. No."
            Me.TransactionIdBox2.MaxLength = 20
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.Text = ""
        ElseIf enableddisabled = "Bank Transfer" Then
            Me.TransactionIdCaption2.Text = "Txn. ID"
            Me.TransactionIdBox2.MaxLength = 20
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.Text = ""
        Else
            Me.TransactionIdCaption2.Text = "Txn. ID"
            Me.TransactionIdBox2.Enabled = True
            Me.TransactionIdBox2.MaxLength = 20
            Me.TransactionIdBox2.Text = ""
        End If
    End Sub
End Class
