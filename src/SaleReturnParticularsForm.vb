' Edits one line of a sale return against the invoice it came from. The form reads the row at
' SaleReturnForm.ItemCount from the parent's ItemsTable and offers only the lines of the invoice
' named by SaleReturnForm._invoiceId. Picking one of those lines reloads its stored values from
' SaleInvoiceParticulars. Change handlers keep the total in step with quantity, price and
' discount, and keystroke filters hold each numeric box to digits and one point. Save validates
' the entry, converts a second-unit quantity, checks it against the sold quantity and the sold
' serial, derives the tax rates, writes the result into that same ItemsTable row and rebinds the
' parent grid. One SqlCeConnection field is opened and closed around each query, and combo
' handlers are detached whenever code changes those combos.
Imports System.Data.SqlServerCe

Public Class SaleReturnParticularsForm
    'for database connection
    Dim constring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection is shared by every query in this form; each method opens it, reads, and
    ''' closes it before returning, so queries must not overlap.
    ''' </summary>
    Dim sqlconn As SqlCeConnection = New SqlCeConnection(constring)
    Friend _pendingInput As String = String.Empty
    Friend _isLoaded As Boolean = False
    ''' <summary>
    ''' Prefix written before the serial number when Save appends it to ItemNameDescription; Load
    ''' picks it from Defaults.SerialLabel.
    ''' </summary>
    Dim serialLabel As String = String.Empty
    ''' <summary>
    ''' Every query here filters SaleInvoiceParticulars by this id, so only lines of the original
    ''' invoice can be picked or checked.
    ''' </summary>
    Dim invoiceTranId As String = String.Empty
    ''' <summary>
    ''' Set by SerialNoTextBox_TextChanged and empty when no expiry is known; Save uses it for the
    ''' expired-batch prompt and stores it in the row.
    ''' </summary>
    Dim expiryDate As String = String.Empty
    ''' <summary>
    ''' True once UoM index 1 has been selected and priceFirstTime captured; code resets it to
    ''' False, with the handler detached, whenever it changes the UoM list or text.
    ''' </summary>
    Dim uomFirstTime As Boolean = False
    ''' <summary>
    ''' Sale price remembered at the first switch to UoM index 1, and put back when index 0 is
    ''' selected again.
    ''' </summary>
    Dim priceFirstTime As Decimal = 0

    Private Sub SaleReturnParticularsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.SuspendLayout()
        ' Sets both the caption of the serial field and the shorter prefix used in
        ' ItemNameDescription; any unlisted setting falls back to serial-number wording.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialNoLabel.Text = "Part No."
                serialLabel = "Part No. :"
            Case "Barcode"
                SerialNoLabel.Text = "Barcode"
                serialLabel = "Barcode :"
            Case "Batch No"
                SerialNoLabel.Text = "Batch No."
                serialLabel = "Batch No. :"
            Case Else
                SerialNoLabel.Text = "Serial No."
                serialLabel = "S/N :"
        End Select

        ' With this setting the UoM box becomes a fixed list; LoadParticularDetails then fills it
        ' with only the line's Unit and UIUoM instead of the unit table.
        If Defaults.ShowLogo = True Then
            UomComboBox.Enabled = False
            UomComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If
        ' Hiding the serial column gives its width to the description box; LoadParticularDetails
        ' also skips SerialNo while the box is hidden.
        If Defaults.ShowSerialColumn = False Then
            SerialNoTextBox.Visible = False
            SerialNoLabel.Visible = False
            DescriptionTextBox.Width = 911
        End If

        SaleSignLabel.Text = Defaults.CurrencySymbol
        AmountSignLabel.Text = Defaults.CurrencySymbol
        MrpSignLabel.Text = Defaults.CurrencySymbol
        'get saleinvoiceid from tran details
        invoiceTranId = My.Forms.SaleReturnForm._invoiceId
        ' Lookups are bound before LoadParticular so its text assignments land on filled lists,
        ' and the product placeholder row must exist before LoadParticular sets SelectedValue.
        BindUnits()
        BindProducts(invoiceTranId)
        BindCessRates()
        BindTaxRates()
        ' Tax and cess are editable only on GST invoices, tax gated further by ItemTaxEditable and
        ' cess by GstCessEnabled; every other sale type ends with both boxes disabled and out of
        ' the tab order.
        If My.Forms.SaleReturnForm.InvoiceSaleType = "Non GST" OrElse My.Forms.SaleReturnForm.InvoiceSaleType = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False
        End If
        If My.Forms.SaleReturnForm.InvoiceSaleType = "GST" Then
            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                TaxComboBox.Enabled = True
                TaxComboBox.TabStop = True
            Else
                TaxComboBox.Enabled = False
                TaxComboBox.TabStop = False
            End If
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                CessComboBox.Enabled = True
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
            End If
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False
        End If


        ' Runs last, so the saved row values overwrite whatever the bindings and the product
        ' selection put into the fields.
        LoadParticular()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Binds the UoM box to the unit lookup table and blanks it; the handler is detached around the
    ''' blanking so no price is captured or restored, and uomFirstTime starts False.
    ''' </summary>
    Private Sub BindUnits()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        uomFirstTime = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The cess and tax boxes are bound to their rate tables but start blank; Save reads their
    ''' text, so a typed rate need not be in the list.
    ''' </summary>
    Private Sub BindCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub
    Private Sub BindTaxRates()
        TaxComboBox.ValueMember = "IGSTRate"
        TaxComboBox.DisplayMember = "IGSTRate"
        TaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        TaxComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the product list with the lines of the given invoice, newest Id first, plus a 'Select'
    ''' row with Id 0 at index 0; an empty id only clears the list. The handler is detached during
    ''' binding so ProductComboBox_SelectedIndexChanged does not clear the inputs.
    ''' </summary>
    Private Sub BindProducts(ByVal tranId As String)
        'create datatable product name 
        If tranId = String.Empty Then
            RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductComboBox_SelectedIndexChanged
            ProductComboBox.Items.Clear()
            ProductComboBox.Text = ""
            AddHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductComboBox_SelectedIndexChanged
        Else
            Dim da As New SqlCeDataAdapter
            Dim cmd As SqlCeCommand
            Dim ds1 As New DataSet
            Dim sql As String = Nothing
            'select statement
            sql = "Select Id, ItemName from SaleInvoiceParticulars where InvTranId = @InvTranId and Deleted = 0 order by Id desc"
            sqlconn.Open()
            cmd = New SqlCeCommand(sql, sqlconn)
            cmd.Parameters.AddWithValue("InvTranId", tranId)
            da.SelectCommand = cmd
            ' The rows come from SaleInvoiceParticulars, so the ValueMember Id is the invoice line
            ' id rather than a product id; Save looks up the product id from the name separately.
            da.Fill(ds1)
            da.Dispose()
            cmd.Dispose()
            sqlconn.Close()

            ' The placeholder keeps index 0 meaning nothing is picked, which is why other methods
            ' test SelectedIndex > 0.
            Dim dr As DataRow = ds1.Tables(0).NewRow
            dr("Id") = "0"
            dr("ItemName") = "Select"
            'Add the new row as the first row 
            ds1.Tables(0).Rows.InsertAt(dr, 0)

            RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductComboBox_SelectedIndexChanged
            ProductComboBox.DataSource = ds1.Tables(0)
            ProductComboBox.ValueMember = "Id"
            ProductComboBox.DisplayMember = "ItemName"
            ProductComboBox.Text = ""
            AddHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductComboBox_SelectedIndexChanged

        End If

    End Sub

    ''' <summary>
    ''' Copies the row at SaleReturnForm.ItemCount into the inputs. Setting SelectedValue first
    ''' fires ProductComboBox_SelectedIndexChanged, which clears the fields and reloads them from
    ''' the database; the later lines then replace those with the row's saved values, so this order
    ''' must be kept.
    ''' </summary>
    Private Sub LoadParticular()
        ProductComboBox.SelectedValue = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("RecordId").ToString
        QtyTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("UIQty").ToString
        ' Each assignment here fires its TextChanged handler, so the total is recomputed as
        ' quantity, price and discount arrive; the discount assignment after TotalPrice recomputes
        ' it again whenever the discount text actually changes.
        SalePriceTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("SalePrice").ToString
        TotalPriceTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("Totalprice").ToString
        DiscountTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("DiscountPercent").ToString
        DescriptionTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("Description").ToString
        SerialNoTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("SerialNo").ToString
        CessComboBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("CessRate").ToString
        TaxComboBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("IgstRate").ToString
        MrpTextBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("MRP").ToString
        ' Val gives 0 for zero, empty or non-numeric text, and 0 equals Nothing for a Double, so
        ' such an MRP shows as blank instead of '0'.
        If Microsoft.VisualBasic.Val(MrpTextBox.Text) = Nothing Then MrpTextBox.Text = ""
        ' The stored UoM is applied with the handler detached so restoring it neither captures nor
        ' restores a price; uomFirstTime is reset for the same reason.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("UIUoM").ToString
        uomFirstTime = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The total is quantity times price, less the discount percent, rounded to 2 places; for
    ''' example, qty 3, price 50 and discount 10 give 150 − 15 = 135. A zero, empty or non-numeric
    ''' quantity gives a total of 0. The sale price and discount handlers repeat this formula, so a
    ''' change to any of the three fields refreshes the total.
    ''' </summary>
    Private Sub QtyTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QtyTextBox.TextChanged
        Dim price As Decimal = 0
        Dim discount As Decimal = 0
        If Val(QtyTextBox.Text) > 0 Then
            price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

            ' The discount applies only when positive; a blank or zero discount leaves the price
            ' unchanged.
            If Not Val(DiscountTextBox.Text) <= 0 Then
                discount = CDbl(price) * Val(DiscountTextBox.Text) / 100
            End If
            price = price - discount
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        Else
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        End If
    End Sub

    Private Sub SalePriceTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalePriceTextBox.TextChanged
        Dim price As Decimal = 0
        Dim discount As Decimal = 0
        If Val(QtyTextBox.Text) > 0 Then
            price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

            If Not Val(DiscountTextBox.Text) <= 0 Then
                discount = CDbl(price) * Val(DiscountTextBox.Text) / 100
            End If
            price = price - discount
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        Else
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        End If
    End Sub
    Private Sub DiscountTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountTextBox.TextChanged
        ' Caps the percent at 100. Setting Text re-enters this handler once with '100', which is
        ' not over the cap, and the caret moves to the end so typing continues after it.
        If Val(DiscountTextBox.Text) > 100 Then
            DiscountTextBox.Text = "100"
            DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
        End If
        Dim price As Decimal = 0
        Dim discount As Decimal = 0
        If Val(QtyTextBox.Text) > 0 Then
            price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

            If Not Val(DiscountTextBox.Text) <= 0 Then
                discount = CDbl(price) * Val(DiscountTextBox.Text) / 100
            End If
            price = price - discount
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        Else
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(price, 2))
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel acts as an in-box hint: it is hidden while the box has focus and shown
    ''' again only when focus leaves with blank or whitespace-only text.
    ''' </summary>
    Private Sub DescriptionTextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    Private Sub DescriptionTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.LostFocus
        If Not Trim(DescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = True
        Else
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the hint hands focus to the text box underneath.
    ''' </summary>
    Private Sub DescriptionLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        DescriptionTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Unlike LostFocus, this tests the untrimmed length, so text made only of spaces keeps the
    ''' hint hidden.
    ''' </summary>
    Private Sub DescriptionTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.TextChanged
        If Not DescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = True
        Else
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantity on, digits, control keys and one point are allowed, with at most three
    ''' digits after the point; otherwise only digits and control keys pass. For example, at '2.125'
    ''' with the caret after the point and nothing selected, another digit is refused because 5 − 1
    ''' = 4. Digits before the point, or typed over a selection, still go through.
    ''' </summary>
    Private Sub QtyTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            'qty enabled for decimal entry
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
                Exit Sub
            End If
            If QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QtyTextBox.SelectionLength = 0 AndAlso QtyTextBox.SelectionStart > QtyTextBox.Text.IndexOf(".") AndAlso (QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".")) = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and a single point, and refuses a third decimal digit when the
    ''' caret is past the point: at '12.50', 5 − 2 = 3 blocks the key, while at '12.5' one more
    ''' digit is still taken.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'check if already . is added or not
        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso (SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the sale price box; DiscountTextBox_TextChanged then caps any value
    ''' above 100.
    ''' </summary>
    Private Sub DiscountTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If DiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'check if already . is added or not
        If DiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountTextBox.SelectionStart > DiscountTextBox.Text.IndexOf(".") AndAlso (DiscountTextBox.Text.Length - DiscountTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the discount calculator only when there is a product and a positive sale price.
    ''' DashboardForm.DocumentNumber is set first as shared state naming this form, and focus moves
    ''' to the discount box before the modal dialog opens.
    ''' </summary>
    Private Sub DiscountCalcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountCalcButton.Click
        If Trim(ProductComboBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            DiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentNumber = "Sale Return Particular Edit"
                Dim frm As New DiscountCalculatorForm
                frm.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a per-unit discount amount into a percent of the sale price with two decimals: an
    ''' amount of 25 on a price of 200 gives 12.50. A blank amount, an amount equal to or above the
    ''' price, or a blank or non-positive price leaves the discount unchanged. Declared Friend, so
    ''' other forms in the project can call it.
    ''' </summary>
    Friend Sub ComputeDiscountFromAmount(ByVal discountAmount As String)
        If Trim(discountAmount) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0 AndAlso Val(discountAmount) < Val(SalePriceTextBox.Text) Then
            Dim discountPercent As Decimal = 0
            discountPercent = Val(discountAmount) / Val(SalePriceTextBox.Text) * 100
            ' Setting the text fires DiscountTextBox_TextChanged, which refreshes the total.
            DiscountTextBox.Text = Format(discountPercent, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Opens the sale price dialog only when a product is chosen and the parent form's type box is
    ''' at index 1. The product name and this form's label are left in DashboardForm.DocumentType
    ''' and DocumentNumber before the dialog is shown.
    ''' </summary>
    Private Sub SalePriceCalcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalePriceCalcButton.Click
        If Trim(ProductComboBox.Text) <> "" And My.Forms.SaleReturnForm.TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0 Then
                My.Forms.DashboardForm.DocumentType = Trim(ProductComboBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Sale Return Particular Edit"
                Dim frm As New SalePriceForm
                frm.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the sale price from an amount. When the amount is tax-inclusive and a rate is given,
    ''' the tax is backed out: 118 at a rate of 18 gives 118 / 1.18 = 100.00. Otherwise the amount
    ''' passes through Val, so non-numeric text becomes 0. A non-numeric rate makes CDec throw.
    ''' Nothing happens without product text or an amount.
    ''' </summary>
    Friend Sub ApplySalePriceFromAmount(ByVal amount As String, ByVal taxRate As String, ByVal taxInclusive As Boolean)
        If ProductComboBox.Text <> "" AndAlso Trim(amount) <> "" Then
            If taxInclusive Then
                If taxRate <> "" Then
                    Dim price As Decimal = CDec(taxRate) / 100
                    price = price + 1
                    price = CDec(Val(amount)) / price
                    ' Format rounds the quotient to two places before FormatAmount is applied; for
                    ' example, 100 / 1.05 becomes 95.24.
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(price, "0.00")))
                Else
                    SalePriceTextBox.Text = CStr(CDec(Val(amount)))
                End If
            Else
                SalePriceTextBox.Text = CStr(CDec(Val(amount)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking another product clears every input, including the UoM with its handler detached and
    ''' its price memory reset, then loads the chosen invoice line; the 'Select' row at index 0
    ''' leaves the form blank.
    ''' </summary>
    Private Sub ProductComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductComboBox.SelectedIndexChanged
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        uomFirstTime = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QtyTextBox.Text = ""
        SalePriceTextBox.Text = ""
        DiscountTextBox.Text = ""
        DescriptionTextBox.Text = ""
        SerialNoTextBox.Text = ""
        CessComboBox.Text = ""
        TaxComboBox.Text = ""
        If ProductComboBox.SelectedIndex > 0 Then
            LoadParticularDetails(ProductComboBox.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Reads one invoice line by line Id and invoice id and fills the inputs, treating each DBNull
    ''' column as blank. The UoM handler stays detached while the UoM list or text is changed. When
    ''' no row matches, every input is cleared instead.
    ''' </summary>
    Private Sub LoadParticularDetails(ByVal recordId As String)
        Dim unit As String = String.Empty
        Dim uiUom As String = String.Empty
        sqlconn.Open()
        Dim sql As String = "Select Qty, Unit, SalePrice, Discount, Description, SerialNo, CessRate, IgstRate, UIUoM, MRP from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvoiceId and Deleted = 0"
        Dim cmd As New SqlCeCommand(sql, sqlconn)
        cmd.Parameters.AddWithValue("Id", recordId)
        cmd.Parameters.AddWithValue("InvoiceId", invoiceTranId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read() Then
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            ' In this mode the UoM list holds just the line's Unit, at index 0 when present, and
            ' its UIUoM after it; this is the layout UomComboBox_SelectedIndexChanged and Save's
            ' second-unit conversion rely on. The UIUoM is shown, falling back to Unit when the
            ' UIUoM is blank.
            If Defaults.ShowLogo Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If reader("Unit") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(reader("Unit").ToString)
                    unit = reader("Unit").ToString
                End If
                If reader("UIUoM") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(reader("UIUoM").ToString)
                    uiUom = reader("UIUoM").ToString
                End If
                If uiUom = String.Empty Then
                    uiUom = unit
                End If
                UomComboBox.Text = uiUom
                uomFirstTime = False
            Else
                ' Otherwise the bound unit list keeps its data source, and only the text is set to
                ' the stored Unit.
                If reader("Unit") IsNot DBNull.Value Then
                    UomComboBox.Text = reader("Unit").ToString
                Else
                    UomComboBox.Text = ""
                End If
                uomFirstTime = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            If reader("SalePrice") IsNot DBNull.Value Then
                SalePriceTextBox.Text = reader("SalePrice").ToString
            Else
                SalePriceTextBox.Text = ""
            End If
            If reader("MRP") IsNot DBNull.Value Then
                MrpTextBox.Text = reader("MRP").ToString
            Else
                MrpTextBox.Text = ""
            End If
            If reader("Discount") IsNot DBNull.Value Then
                DiscountTextBox.Text = reader("Discount").ToString
            Else
                DiscountTextBox.Text = ""
            End If
            If reader("Description") IsNot DBNull.Value Then
                DescriptionTextBox.Text = reader("Description").ToString
            Else
                DescriptionTextBox.Text = ""
            End If
            If reader("Qty") IsNot DBNull.Value Then
                QtyTextBox.Text = reader("Qty").ToString
            Else
                QtyTextBox.Text = ""
            End If
            ' SerialNo is loaded only while the serial box is shown, so a hidden box keeps the
            ' blank set by ProductComboBox_SelectedIndexChanged.
            If SerialNoTextBox.Visible Then
                If reader("SerialNo") IsNot DBNull.Value Then
                    SerialNoTextBox.Text = reader("SerialNo").ToString
                Else
                    SerialNoTextBox.Text = ""
                End If
            End If
            ' Cess is filled only for GST invoices that have cess enabled and a stored rate;
            ' otherwise the box keeps the blank set by the caller.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso My.Forms.SaleReturnForm.InvoiceSaleType = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                CessComboBox.Text = CStr(Val(reader("CessRate")))
            End If
            If reader("IGSTRate") IsNot DBNull.Value Then
                If My.Forms.SaleReturnForm.InvoiceSaleType = "GST" Then
                    ' The stored IGST rate is shown only for GST invoices, normalised by Val so
                    ' that '18.00' shows as '18'; a null rate blanks the box for any sale type.
                    TaxComboBox.Text = CStr(Val(reader("IGSTRate").ToString))
                End If
            Else
                TaxComboBox.Text = ""
            End If
        Else
            TaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            UomComboBox.Text = ""
            uomFirstTime = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QtyTextBox.Text = ""
            SalePriceTextBox.Text = ""
            DiscountTextBox.Text = ""
            DescriptionTextBox.Text = ""
            SerialNoTextBox.Text = ""
            CessComboBox.Text = ""
        End If
        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Validates the edited line and writes it into the parent's ItemsTable row at ItemCount. The
    ''' checks run in this order: required fields, expired-batch confirmation, second-unit
    ''' conversion, sold-quantity limit, serial match and product name; the description, discount
    ''' and tax values are derived after that. A failing step stops before the row is changed.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim recordId As String = CStr(ProductComboBox.SelectedValue)
        Dim itemName As String = String.Empty
        ' The product name comes from the bound DataRowView rather than the combo text, and it is
        ' the name used to look up the product id.
        If ProductComboBox.SelectedItem IsNot Nothing Then itemName = CType(ProductComboBox.SelectedItem, DataRowView).Row.Field(Of String)("ItemName")
        Dim uom As String = Trim(UomComboBox.Text)
        Dim qty As String = Trim(QtyTextBox.Text)
        Dim salePrice As String = Trim(SalePriceTextBox.Text)
        Dim finalSalePrice As String = String.Empty
        Dim discount As String = Trim(DiscountTextBox.Text)
        Dim totalPrice As String = Trim(TotalPriceTextBox.Text)
        Dim description As String = Trim(DescriptionTextBox.Text)
        Dim itemNameDescription As String = String.Empty
        Dim serialNo As String = Trim(SerialNoTextBox.Text)
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim cessRate As String = Trim(CessComboBox.Text)
        ' uiUom and uiQty keep the UoM and quantity as entered, while uom and qty may be converted
        ' to the base unit below; both pairs are stored.
        Dim uiUom As String = Trim(UomComboBox.Text)
        Dim uiQty As String = Trim(QtyTextBox.Text)
        ' Quantity and price must be above zero, so a zero or negative value fails here just like an
        ' empty one.
        If ProductComboBox.SelectedIndex <= 0 OrElse uom = "" OrElse qty = "" OrElse salePrice = "" OrElse totalPrice = "" OrElse Val(salePrice) <= 0 OrElse Val(qty) <= 0 Then
            ' Each error icon reflects only its own field, so all problems show at once; the
            ' message box itself appears only when ConfirmActions is on.
            If uom = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If
            If ProductComboBox.SelectedIndex <= 0 Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            If qty = "" Or CDec(Val(qty)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If salePrice = "" Or CDec(Val(salePrice)) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            UomErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False
            ' Continues unless the expiry check applies (ShowUnitColumn on and an expiry date
            ' known), that date is before today and the user answers No. OrElse stops at the first
            ' true test, so the question is asked only for an expired batch.
            If Not Defaults.ShowUnitColumn OrElse expiryDate = String.Empty OrElse CDate(expiryDate) >= Now.Date OrElse MessageBox.Show("Batch already expired. Do you want to continue with this return?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                Dim itemId As String = BillingData.GetProductIdByName(itemName)
                ' When the chosen UoM is the product's second unit, the quantity is converted to
                ' the unit at list index 0: 30 entered with a factor of 12 becomes 2.5, rounded to
                ' 3 places. A zero, blank or non-numeric factor leaves the quantity as entered but
                ' still renames the unit.
                If Defaults.ShowLogo And UomComboBox.Text = BillingData.GetSecondUnit(itemId) Then
                    uom = UomComboBox.GetItemText(UomComboBox.Items(0))
                    Dim conversionFactor As String = BillingData.GetConversionFactor(itemId)
                    If Not Val(conversionFactor) <= 0 Then
                        qty = CStr(Math.Round(Val(qty) / Val(conversionFactor), 3))
                    End If
                End If
                ' The possibly converted quantity is compared with the quantity stored on the
                ' original invoice line; a missing line or a null Qty leaves the limit at 0, so
                ' any positive return is refused.
                Dim soldQty As Decimal = 0
                sqlconn.Open()
                Dim sql As String = "Select Qty from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvTranId and Deleted = 0"
                Dim cmd As New SqlCeCommand(sql, sqlconn)
                cmd.Parameters.AddWithValue("Id", recordId)
                cmd.Parameters.AddWithValue("InvTranId", invoiceTranId)
                Dim reader As SqlCeDataReader = cmd.ExecuteReader()
                If reader.Read() AndAlso reader("Qty") IsNot DBNull.Value Then
                    soldQty = CDec(Val(reader("Qty").ToString))
                End If
                reader.Close()
                sqlconn.Close()
                If Val(qty) > CDbl(soldQty) Then
                    MessageBox.Show("Return quantity must be equal to or less than sold quantity!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    QtyTextBox.Focus()
                Else
                    ' A serial, when one is entered, must equal the SerialNo stored on that same
                    ' invoice line; a mismatch exits before any later check.
                    If Trim(SerialNoTextBox.Text) <> "" Then
                        Dim serialFound As Boolean = False
                        sqlconn.Open()
                        sql = "Select Id from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvTranId and SerialNo = @SerialNo and Deleted = 0"
                        Dim serialCmd As New SqlCeCommand(sql, sqlconn)
                        serialCmd.Parameters.AddWithValue("Id", recordId)
                        serialCmd.Parameters.AddWithValue("InvTranId", invoiceTranId)
                        serialCmd.Parameters.AddWithValue("SerialNo", serialNo)
                        reader = serialCmd.ExecuteReader()
                        If reader.Read() Then
                            serialFound = True
                        End If
                        reader.Close()
                        sqlconn.Close()
                        If Not serialFound Then
                            MessageBox.Show("Serial number not matching sold serial number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            SerialNoTextBox.Focus()
                            Exit Sub
                        End If
                    End If
                    If Not DatabaseChecks.ProductNameExists(Trim(ProductComboBox.Text)) Then
                        ProductErrorIcon.Visible = True
                        MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", Trim(ProductComboBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProductComboBox.Focus()
                    Else
                        ProductErrorIcon.Visible = False
                        BillingData.IsSerialTracked(itemId)
                        Dim productType As String = BillingData.GetProductType(itemId)
                        Dim itemType As String = BillingData.GetProductTypeByName(Trim(ProductComboBox.Text))
                        ' The printed name is the item name alone when the description is blank.
                        ' With ShowBarcode on, the description is always added on a new line;
                        ' otherwise it is added only when the item's print-description setting
                        ' allows it. A serial line prefixed with serialLabel follows when the item
                        ' prints serials.
                        If Trim(DescriptionTextBox.Text) = "" Then
                            itemNameDescription = itemName
                        ElseIf Defaults.ShowBarcode Then
                            itemNameDescription = itemName & Environment.NewLine & description
                        ElseIf Not AppUtilities.IsPrintDescEnabled(itemId) Then
                            itemNameDescription = itemName
                        Else
                            itemNameDescription = itemName & Environment.NewLine & description
                        End If
                        If Trim(SerialNoTextBox.Text) <> "" AndAlso AppUtilities.IsPrintSerialEnabled(itemId) Then
                            itemNameDescription = itemNameDescription & Environment.NewLine & serialLabel & serialNo
                        End If
                        ' The final price is the per-unit sale price after the discount percent: a
                        ' price of 200 with 10 gives 200 − 20 = 180. A blank or zero discount
                        ' keeps the entered price text unchanged.
                        If discount = String.Empty OrElse Val(discount) = 0 Then
                            finalSalePrice = salePrice
                        Else
                            Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                            discountedPrice = Val(salePrice) - CDbl(discountedPrice)
                            finalSalePrice = CStr(Decimal.Round(discountedPrice, 2))
                        End If
                        ' Rates start from the product's stored CGST, SGST and IGST at indexes 0,
                        ' 1 and 2. A non-blank tax box, when tax is editable, overrides the IGST
                        ' and splits it evenly into CGST and SGST: 18 gives 9 and 9, and 5 gives
                        ' 2.5 and 2.5.
                        Dim taxRates As String() = BillingData.GetProductTaxRatesByName(Trim(ProductComboBox.Text))
                        Dim cgstRate As String = taxRates(0)
                        Dim sgstRate As String = taxRates(1)
                        Dim igstRate As String = taxRates(2)
                        If My.Forms.DashboardForm.ItemTaxEditable AndAlso TaxComboBox.Text <> "" Then
                            igstRate = Trim(TaxComboBox.Text)
                            cgstRate = CStr(Math.Round(Val(igstRate) / 2, 2))
                            sgstRate = cgstRate
                        End If
                        ' For Apparel and Footwear products, a configured price limit switches all
                        ' three rates to the matching configured tax rate when the discounted unit
                        ' price is at or below the limit. For example, with a limit of 1000, a
                        ' final price of 800 takes the configured rate; with no limit set, the
                        ' earlier rates stand.
                        If itemType = "Product" Then
                            Select Case productType
                                Case "Apparel"
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(finalSalePrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                        cgstRate = CStr(Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2))
                                        sgstRate = cgstRate
                                    End If
                                Case "Footwear"
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(finalSalePrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                        cgstRate = CStr(Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2))
                                        sgstRate = cgstRate
                                    End If
                            End Select
                        End If
                        ' Writes into the same row LoadParticular read, so the parent's ItemCount
                        ' must still point at it; Qty and UoM carry the possibly converted values,
                        ' and UIQty and UIUoM what was typed.
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("RecordId") = recordId
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("ItemId") = itemId
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("ItemName") = itemName
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("UoM") = uom
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("Qty") = qty
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("SalePrice") = salePrice
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("TotalPrice") = totalPrice
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("CgstRate") = cgstRate
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("sgstRate") = sgstRate
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("IgstRate") = igstRate
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("DiscountPercent") = discount
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("Description") = description
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("ItemNameDescription") = itemNameDescription
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("SerialNo") = serialNo
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("FinalSalePrice") = finalSalePrice
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("ExpiryDate") = expiryDate
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("CessRate") = cessRate
                        ' MRP is stored as a number only when positive; zero, blank or non-numeric
                        ' input is stored as '0'.
                        If Val(mrp) > 0 Then
                            My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("MRP") = Val(mrp)
                        Else
                            My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("MRP") = "0"
                        End If
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("UIUoM") = uiUom
                        My.Forms.SaleReturnForm.ItemsTable.Rows(My.Forms.SaleReturnForm.ItemCount)("UIQty") = uiQty
                        ' The parent grid is rebound from ItemsTable so the edit shows there
                        ' before this form closes.
                        My.Forms.SaleReturnForm.BindItemsGrid()
                        My.Forms.SaleReturnForm.Focus()
                        Me.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape returns to the parent and closes this form without writing anything back, so the row
    ''' keeps its earlier values.
    ''' </summary>
    Private Sub SaleReturnParticularsForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.SaleReturnForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each serial change clears expiryDate. When the expiry check is on and a product line and a
    ''' serial are present, the handler looks up that serial's expiry on this invoice line and shows
    ''' it as day, short month name and year. The label changes only when a lookup runs.
    ''' </summary>
    Private Sub SerialNoTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNoTextBox.TextChanged
        If invoiceTranId <> String.Empty Then
            expiryDate = String.Empty
            If Defaults.ShowUnitColumn AndAlso (ProductComboBox.SelectedIndex > 0 And Trim(SerialNoTextBox.Text) <> "") Then
                expiryDate = BillingData.GetInvoiceSerialExpiry(ProductComboBox.SelectedValue.ToString, Trim(SerialNoTextBox.Text), invoiceTranId)
                If expiryDate <> String.Empty Then
                    ExpiryLabel.Visible = True
                    ExpiryLabel.Text = "Expiry : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                Else
                    ExpiryLabel.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a leading zero to a positive value typed as a bare fraction, so '.5' becomes '0.5';
    ''' blank, zero and other values are left as typed.
    ''' </summary>
    Private Sub DiscountTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountTextBox.Leave
        If Not Val(DiscountTextBox.Text) <= 0 AndAlso Trim(DiscountTextBox.Text).StartsWith(".") Then
            DiscountTextBox.Text = "0" & Trim(DiscountTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same leading-zero rule as the discount box: '.25' becomes '0.25'.
    ''' </summary>
    Private Sub CessComboBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CessComboBox.Leave
        If Not Val(CessComboBox.Text) <= 0 AndAlso Trim(CessComboBox.Text).StartsWith(".") Then
            CessComboBox.Text = "0" & Trim(CessComboBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Cess follows the same two-decimal keystroke rule as the sale price box.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'check if already . is added or not
        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso (CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A cess above 999 resets to '0' with the caret at the end; setting Text re-enters this
    ''' handler, which then does nothing.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Tax rates take digits, control keys and one point, with at most two decimals; for example,
    ''' '12.5' still accepts one more digit.
    ''' </summary>
    Private Sub TaxComboBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If TaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'check if already . is added or not
        If TaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso TaxComboBox.SelectionStart > TaxComboBox.Text.IndexOf(".") AndAlso (TaxComboBox.Text.Length - TaxComboBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only in the two-entry UoM mode. The first move to index 1 remembers the current sale
    ''' price, and moving back to index 0 afterwards puts that price back. Later moves to index 1
    ''' keep the first remembered price, since the flag stays True until code resets the list.
    ''' </summary>
    Private Sub UomComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UomComboBox.SelectedIndex
                Case 0
                    If uomFirstTime = True Then
                        SalePriceTextBox.Text = priceFirstTime
                    End If
                Case 1
                    If uomFirstTime = False Then
                        priceFirstTime = Val(Trim(SalePriceTextBox.Text))
                        uomFirstTime = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' MRP uses the same two-decimal keystroke rule; Save stores it as a number only when it is
    ''' positive.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'check if already . is added or not
        If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") AndAlso (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub
End Class
