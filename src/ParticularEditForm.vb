' Edits the unit price of one component row in the assembled-item form's component table, chosen
' by _rowIndex. Loading copies that row into the labels and price boxes. Typing a price recomputes
' the total from the shown quantity. Saving writes the price and total back into the same row,
' asks that form to refresh its grid, and closes. The key handlers keep both boxes to plain
' decimal text with at most two digits after the point.
Imports System.Data.SqlServerCe

Public Class ParticularEditForm

    Dim ConnStr As String = BillingData.GetConnectionString()
    Dim Conn As SqlCeConnection = New SqlCeConnection(ConnStr)
    Dim isEditing As Boolean = False
    ''' <summary>
    ''' Row of the assembled-item form's component table to edit. The caller sets it before the form
    ''' loads, since load and save both index that row with it.
    ''' </summary>
    Friend _rowIndex As Integer = 0
    Dim autofilling As Boolean = False

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Set_Currency()
        load_existing_Item()

    End Sub


    Private Sub Set_Currency()

        Sign1Label.Text = Defaults.CurrencySymbol
        Sign2Label.Text = Defaults.CurrencySymbol

    End Sub

    Private Sub load_existing_Item()

        ' The row is read by column name, so the table must have ItemName, UoM, Qty, SalePrice and
        ' Totalprice columns.
        ProductNameLabel.Text = My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("ItemName").ToString
        ToolTip.SetToolTip(ProductNameLabel, My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("ItemName").ToString)
        UnitLabel.Text = My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("UoM").ToString
        QuantityLabel.Text = My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("Qty").ToString
        ' Setting the price text here can fire the TextChanged handler, which recalculates the
        ' total. The next line then replaces that total with the stored one.
        PurchasePriceTextBox.Text = AppUtilities.FormatAmount(Val(My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("SalePrice").ToString))
        TotalPriceTextBox.Text = My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("Totalprice").ToString


    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        'validation
        Dim purchaseprice As String
        Dim totalamount As String

        ' Val yields 0 for empty or non-numeric text, so a blank box becomes "0" and is caught by
        ' the zero check below.
        purchaseprice = Val(Trim(PurchasePriceTextBox.Text)).ToString
        totalamount = Val(Trim(TotalPriceTextBox.Text)).ToString


        ' The confirmation comes before validation, so a user can confirm and still be stopped by
        ' a missing price.
        If My.Forms.DashboardForm.ConfirmActions = True Then

            If MessageBox.Show($"Are you sure to update particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then

                Exit Sub

            End If

        End If


        If purchaseprice = "" OrElse totalamount = "" OrElse Val(purchaseprice) = 0 Then 'validations
            If purchaseprice = "" OrElse Val(purchaseprice) = 0 Then

                ErrorPurchasePricePictureBox.Visible = True

            Else

                ErrorPurchasePricePictureBox.Visible = False

            End If


            ' The warning box appears only when confirmations are switched on. Otherwise the error
            ' icon is the only signal.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

            Exit Sub

        End If

        ErrorPurchasePricePictureBox.Visible = False
        ErrorAmountPictureBox.Visible = False

        ' The values go back as strings produced by Val, for example "12.5", not as formatted
        ' amounts.
        My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("SalePrice") = purchaseprice
        My.Forms.AssembledItemForm._componentTable.Rows(_rowIndex)("TotalPrice") = totalamount

        My.Forms.AssembledItemForm.DataGridViewReloadData()

        Me.Close()

    End Sub


    Private Sub txtpurchaseprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the point get through. Any other key is
        ' swallowed.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If (PurchasePriceTextBox.Text.Contains(".")) And e.KeyChar = "." Then

            e.Handled = True

        End If

        ' Blocks a third decimal digit when the caret is right of the point. For "12.50",
        ' IndexOf(".") is 2 and Length is 5, so 5 - 2 = 3 and the digit is dropped. "12.5" gives
        ' 2, so the digit is allowed.
        If (PurchasePriceTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar)) AndAlso (PurchasePriceTextBox.SelectionStart > PurchasePriceTextBox.Text.IndexOf(".")) Then
            If PurchasePriceTextBox.Text.Length - PurchasePriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True

            End If

        End If

    End Sub


    ''' <summary>
    ''' Same filtering as the price box, applied to the total box.
    ''' </summary>
    Private Sub txttotalprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceTextBox.KeyPress
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If (TotalPriceTextBox.Text.Contains(".")) And e.KeyChar = "." Then

            e.Handled = True

        End If

        If (TotalPriceTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar)) AndAlso (TotalPriceTextBox.SelectionStart > TotalPriceTextBox.Text.IndexOf(".")) Then
            If TotalPriceTextBox.Text.Length - TotalPriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True

            End If

        End If

    End Sub


    Private Sub txtpurchaseprice_TextChanged(sender As Object, e As EventArgs) Handles PurchasePriceTextBox.TextChanged
        Dim total As Decimal = 0

        ' A zero or negative quantity sets the total to zero instead of a product.
        If Val(QuantityLabel.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)

            Exit Sub
        End If


        ' The total is quantity times price, for example 3 × 2.50 = 7.5.
        total = Val(QuantityLabel.Text) * Val(PurchasePriceTextBox.Text)
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))


        TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)

    End Sub

End Class
