' Edits one component row of the bill-of-materials table held by BillOfMaterialForm, picked by
' _rowIndex. On load it fills the unit list and currency labels, then copies the row's name, unit,
' quantity, price and total into the controls. Key handlers limit what can be typed, and
' text-change handlers keep the total at quantity times price. Saving checks the fields, writes
' them back into the same row and asks the parent form to refresh its totals before closing.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class BomParticularEditForm
    Dim connoffline As String = BillingData.GetConnectionString()
    Dim conoff As New SqlCeConnection(connoffline)
    Dim _isClosing As Boolean = False
    Dim isreadonly As Boolean = False
    ''' <summary>
    ''' Row position in BillOfMaterialForm._componentTable; it must be set to an existing row before
    ''' the form loads, because showdata and the save handler both index the table with it.
    ''' </summary>
    Friend _rowIndex As Integer = 0

    Private Sub frmeditbomparticular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        load_unit()
        'Load Currency
        load_currency()

        ' Runs after load_unit so the stored unit text is shown over the bound list rather than
        ' being cleared by the blank reset in load_unit.
        Call showdata()

        ' When Defaults.ShowLogo is set, the unit can be seen but not changed.
        If Defaults.ShowLogo Then
            UomComboBox.Enabled = False
            UomComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

    End Sub
    Private Sub load_currency()
        Sign1Label.Text = Defaults.CurrencySymbol
        Sign2Label.Text = Defaults.CurrencySymbol
    End Sub
    Private Sub load_unit()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' Clears the selection the new DataSource would otherwise show, so no unit appears until
        ' showdata sets one.
        UomComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' Order matters: quantity is set before price because setting the price fires
    ''' txtpurchaseprice_TextChanged, which recomputes the total from both. Total is set last so the
    ''' stored Totalprice replaces that recomputed value.
    ''' </summary>
    Private Sub showdata()

        ProductNameLabel.Text = My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("ItemName").ToString
        ToolTipHelper.SetToolTip(ProductNameLabel, My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("ItemName").ToString)
        UomComboBox.Text = My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("UoM").ToString
        QuantityBox.Text = My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("Qty").ToString
        PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(Val(My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("SalePrice").ToString)))
        TotalPriceBox.Text = My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("Totalprice").ToString

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        Dim qty As String = Trim(QuantityBox.Text)
        Dim uom As String = Trim(UomComboBox.Text)
        ' Val keeps only the leading number, so "12.50" becomes "12.5" and text with no number
        ' becomes "0".
        Dim rate As String = Val(Trim(PurchasePriceBox.Text)).ToString
        Dim amt As String = Val(Trim(TotalPriceBox.Text)).ToString

        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show(String.Format("Are you sure to update particular?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Any missing or zero field stops the save; only the matching error icons are shown, and
        ' the row is left unchanged.
        If qty = "" Or uom = "" Or rate = "" Or amt = "" Or Val(amt) = 0 Or Val(qty) = 0 Then

            If uom = "" Then
                ErrorUoMIcon.Visible = True
            Else
                ErrorUoMIcon.Visible = False
            End If
            If qty = "" Or Val(qty) = 0 Then
                ErrorQuantityIcon.Visible = True
            Else
                ErrorQuantityIcon.Visible = False
            End If
            If rate = "" Then
                ErrorPurchasePriceIcon.Visible = True
            Else
                ErrorPurchasePriceIcon.Visible = False
            End If
            If amt = "" Or Val(amt) = 0 Then
                ErrorAmountIcon.Visible = True
            Else
                ErrorAmountIcon.Visible = False
            End If

            ' The warning box appears only when confirmations are enabled; in both cases nothing
            ' is written.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        Else

            ErrorUoMIcon.Visible = False
            ErrorQuantityIcon.Visible = False
            ErrorPurchasePriceIcon.Visible = False
            ErrorAmountIcon.Visible = False

            ' Values are written as strings into the shared table, so the parent form sees the
            ' change at once.
            My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("UoM") = uom
            My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("Qty") = qty
            My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("SalePrice") = rate
            My.Forms.BillOfMaterialForm._componentTable.Rows(_rowIndex).Item("TotalPrice") = amt

            'Compute bom'
            My.Forms.BillOfMaterialForm.RefreshGridTotals()

            Me.Close()

        End If


    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single point, and allows two decimals: with "12.34" and
    ''' the caret after the point, 5 - 2 = 3, so a further digit is refused.
    ''' </summary>
    Private Sub txtpurchaseprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar <> "."c Then
                e.Handled = True
                Exit Sub
            End If
        End If

        If Me.PurchasePriceBox.Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        End If

        If Me.PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
        Me.PurchasePriceBox.SelectionStart > Me.PurchasePriceBox.Text.IndexOf(".") AndAlso (Me.PurchasePriceBox.Text.Length - Me.PurchasePriceBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the price box: digits, control keys, one point and at most two decimals after
    ''' it.
    ''' </summary>
    Private Sub txttotalprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            If e.KeyChar <> "."c Then
                e.Handled = True
                Exit Sub
            End If
        End If

        If Me.TotalPriceBox.Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        End If

        If Me.TotalPriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
        Me.TotalPriceBox.SelectionStart > Me.TotalPriceBox.Text.IndexOf(".") AndAlso (Me.TotalPriceBox.Text.Length - Me.TotalPriceBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Runs only while the user is typing in the box, so showdata setting the quantity does not
    ''' overwrite the stored total. A quantity of zero or less, or non-numeric text, gives a total
    ''' of zero; otherwise "2" times "12.50" gives 25.
    ''' </summary>
    Private Sub txtqty_TextChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged

        If QuantityBox.Focused Then
            Dim tm As New Decimal
            tm = 0D

            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(tm)
                Exit Sub
            Else
                tm = CDec(Val(QuantityBox.Text) * Val(PurchasePriceBox.Text))
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tm, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(tm)
            End If
        End If

    End Sub


    ''' <summary>
    ''' No focus check here, so this also runs when showdata sets the price, and any price change
    ''' recomputes the total from the current quantity.
    ''' </summary>
    Private Sub txtpurchaseprice_TextChanged(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        Dim tm As New Decimal
        tm = 0D

        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(tm)
            Exit Sub
        Else
            tm = CDec(Val(QuantityBox.Text) * Val(PurchasePriceBox.Text))
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tm, 2))
            TotalPriceBox.Text = AppUtilities.FormatAmount(tm)
        End If
    End Sub

    ''' <summary>
    ''' The decimal setting on DashboardForm decides the mode: with it on, digits and one point are
    ''' allowed, up to three decimals; with it off, only digits and control keys.
    ''' </summary>
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                If e.KeyChar <> "."c Then
                    e.Handled = True
                    Exit Sub
                End If
            End If

            If Me.QuantityBox.Text.Contains(".") And e.KeyChar = "."c Then
                e.Handled = True
            End If

            ' Quantity allows up to three decimals once the caret is after the point, e.g. "1.234"
            ' gives 5 - 1 = 4.
            If Me.QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
            Me.QuantityBox.SelectionStart > Me.QuantityBox.Text.IndexOf(".") AndAlso _
            (Me.QuantityBox.Text.Length - Me.QuantityBox.Text.IndexOf(".")) = 4 Then
                e.Handled = True
                Exit Sub
            End If

        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes without saving. Ctrl+S goes through SaveButton.PerformClick, so the same
    ''' checks and confirmation apply.
    ''' </summary>
    Private Sub frmeditbomparticular_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Marks the form as closing.
    ''' </summary>
    Private Sub frmeditbomparticular_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        _isClosing = True
    End Sub
End Class
