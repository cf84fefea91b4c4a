Imports System.Data.SqlServerCe

''' <summary>
''' Price Catalog form.
''' </summary>
Public Class PriceCatalogForm


    ''' <summary>
    ''' Built once per form instance; only FIELD_MAP opens it.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim conn As SqlCeConnection = New SqlCeConnection(connstring)

    Private Sub frmpricecatalog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Replaces the "Rs." text set in the designer for all three amount rows.
        CurrencySign2Label.Text = Defaults.CurrencySymbol
        CurrencySign1Label.Text = Defaults.CurrencySymbol
        CurrencySign3Label.Text = Defaults.CurrencySymbol

        FIELD_MAP()

        SalePriceBox.Focus()

    End Sub

    'Field mapp
    Private Sub FIELD_MAP()

        ' The form-level connection is open only for the three lookups below and is closed again
        ' at the end.
        conn.Open()

        'Sale Price
        Dim CMDTEXT As String = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP GENERAL SALE PRICE'"
        Dim cmd As New SqlCeCommand(CMDTEXT, conn)
        Dim reader As SqlCeDataReader
        reader = cmd.ExecuteReader
        If (reader.Read) Then
            ' Only the first matching row is read. When it is missing, NULL or empty, the caption
            ' set in the designer stays.
            If reader.Item("ConfigValue") Is System.DBNull.Value = False AndAlso Not reader.Item("ConfigValue").ToString = String.Empty Then
                SalePriceLabel.Text = reader.Item("ConfigValue").ToString
            End If
        End If
        reader.Close()

        'Sale Price 2
        CMDTEXT = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP SALE PRICE 2'"
        cmd = New SqlCeCommand(CMDTEXT, conn)
        reader = cmd.ExecuteReader
        If (reader.Read) Then
            If reader.Item("ConfigValue") Is System.DBNull.Value = False AndAlso Not reader.Item("ConfigValue").ToString = String.Empty Then
                SalePrice2Label.Text = reader.Item("ConfigValue").ToString
            End If
        End If
        reader.Close()

        'Sale Price 3
        CMDTEXT = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP SALE PRICE 3'"
        cmd = New SqlCeCommand(CMDTEXT, conn)
        reader = cmd.ExecuteReader
        If (reader.Read) Then
            If reader.Item("ConfigValue") Is System.DBNull.Value = False AndAlso Not reader.Item("ConfigValue").ToString = String.Empty Then
                SalePrice3Label.Text = reader.Item("ConfigValue").ToString
            End If
        End If
        reader.Close()

        conn.Close()


    End Sub


    Private Sub txtsaleprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True 'If not number or control character ignore it
            Return
        End If

        'allow only one decimal
        If SalePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'set to 2 numbers after decimal
        If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Length minus the dot's index is 3 when two digits already follow the dot, e.g.
            ' "12.34" gives 5 - 2. A further digit is refused only when the caret is after the
            ' dot, so the whole-number part can still grow.
            If SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") AndAlso SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".") = 3 Then e.Handled = True
        End If

    End Sub
    Private Sub txtsaleprice2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePrice2Box.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True 'If not number or control character ignore it
            Return
        End If

        'allow only one decimal
        If SalePrice2Box.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'set to 2 numbers after decimal
        If SalePrice2Box.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If SalePrice2Box.SelectionStart > SalePrice2Box.Text.IndexOf(".") AndAlso SalePrice2Box.Text.Length - SalePrice2Box.Text.IndexOf(".") = 3 Then e.Handled = True
        End If

    End Sub
    Private Sub txtsaleprice3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePrice3Box.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True 'If not number or control character ignore it
            Return
        End If

        'allow only one decimal
        If SalePrice3Box.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'set to 2 numbers after decimal
        If SalePrice3Box.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If SalePrice3Box.SelectionStart > SalePrice3Box.Text.IndexOf(".") AndAlso SalePrice3Box.Text.Length - SalePrice3Box.Text.IndexOf(".") = 3 Then e.Handled = True
        End If

    End Sub


    'Post - adding price catalog and closing this form
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' The button's DialogResult is OK, so a modal caller receives OK with the prices still
        ' held in the boxes.
        Me.Close()

    End Sub

    'Filling the data
    Friend Sub LoadPrices(ByVal saleprice As String, ByVal saleprice2amount As String, saleprice3 As String)

        ' Each assignment already raises the amount TextChanged while the handlers are attached.
        ' The Load pass below then recomputes both percentages together with the handlers
        ' detached.
        SalePriceBox.Text = saleprice
        SalePrice2Box.Text = saleprice2amount
        SalePrice3Box.Text = saleprice3

        ' The percent boxes are never passed in; they are always derived from the three amounts.
        CALCULATION_OF_PERCENT("Load")

    End Sub

    'closing form
    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Press esc button.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>By ESC button press allowed close form.</remarks>
    Private Sub frmpricecatalog_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so Escape closes the form from whichever box has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter from sale price.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>By clicking Enter by column of sale price this function change focus to sale price 2 textbox.</remarks>
    Private Sub txtsaleprice_keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SalePriceBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SalePrice2Box.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter from sale price 2.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>By clicking Enter by column of sale price 2 this function change focus to sale price 3 textbox.</remarks>
    Private Sub txtsaleprice2_keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SalePrice2Box.KeyDown
        If e.KeyCode = Keys.Enter Then
            SalePrice3Box.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter from sale price 3.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>By clicking Enter by column of sale price 3 it is called click event of button for save price catalog.</remarks>
    Private Sub txtsaleprice3_keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SalePrice3Box.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last amount box submits through the OK button, so it shares the
            ' button's DialogResult and close.
            OkButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Press % textbox sale price 2.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Allows only numbers, control keys and one dot. After the dot two numbers are allowed.</remarks>
    Private Sub txtsaleprice2percent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePrice2PercentBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True 'If not number or control character ignore it
            Return
        End If

        'allow only one decimal
        If SalePrice2PercentBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'set to 2 numbers after decimal
        If SalePrice2PercentBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' A digit is refused only when two decimals exist, the caret is after the dot and
            ' nothing is selected.
            If SalePrice2PercentBox.SelectionLength = 0 AndAlso SalePrice2PercentBox.SelectionStart > SalePrice2PercentBox.Text.IndexOf(".") AndAlso SalePrice2PercentBox.Text.Length - SalePrice2PercentBox.Text.IndexOf(".") = 3 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Press % textbox sale price 3.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Allows only numbers, control keys and one dot. After the dot two numbers are allowed.</remarks>
    Private Sub txtsaleprice3percent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePrice3PercentBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True 'If not number or control character ignore it
            Return
        End If

        'allow only one decimal
        If SalePrice3PercentBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'set to 2 numbers after decimal
        If SalePrice3PercentBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If SalePrice3PercentBox.SelectionLength = 0 AndAlso SalePrice3PercentBox.SelectionStart > SalePrice3PercentBox.Text.IndexOf(".") AndAlso SalePrice3PercentBox.Text.Length - SalePrice3PercentBox.Text.IndexOf(".") = 3 Then e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Calculation of percent compare to sale price.
    ''' </summary>
    ''' <param name="txtboxname"></param>
    ''' <remarks>By textboxname have to set name of current textbox for calculate.</remarks>
    Private Sub CALCULATION_OF_PERCENT(ByVal txtboxname As String)

        ' Val gives 0 for empty or non-numeric text. So a blank, zero or negative main price
        ' clears both tiers and both percentages, including values passed to LoadPrices.
        If Not Val(SalePriceBox.Text) > 0 Then
            SalePrice2Box.Text = ""
            SalePrice3Box.Text = ""
            SalePrice2PercentBox.Text = ""
            SalePrice3PercentBox.Text = ""
            Exit Sub
        End If

        Select Case txtboxname
            Case "Load"
                ' Writing a box here would raise its TextChanged, whose handler writes the paired
                ' box back. All four handlers are detached so the loaded amounts stay as given and
                ' only the percentages are derived from them.
                RemoveHandler SalePrice2PercentBox.TextChanged, AddressOf txtsaleprice2percent_TEXTCHANGED
                RemoveHandler SalePrice2Box.TextChanged, AddressOf txtsaleprice2_TEXTCHANGED
                RemoveHandler SalePrice3Box.TextChanged, AddressOf txtsaleprice3_TEXTCHANGED
                RemoveHandler SalePrice3PercentBox.TextChanged, AddressOf txtsaleprice3percent_TEXTCHANGED

                Dim pricetopercentcalc As Decimal
                'compare to sale price 2 textbox
                If Val(SalePrice2Box.Text) > 0 Then
                    ' The margin is the drop from the main price as a share of it. For example,
                    ' main 200 and tier 150 give (200 - 150) / 200 * 100 = 25.00. A tier equal to
                    ' or above the main price leaves the percent box empty.
                    pricetopercentcalc = (Val(SalePriceBox.Text) - Val(SalePrice2Box.Text))
                    If pricetopercentcalc > 0 Then
                        pricetopercentcalc = (pricetopercentcalc / Val(SalePriceBox.Text)) * 100
                        SalePrice2PercentBox.Text = AppUtilities.FormatAmount(Format(pricetopercentcalc, "0.00"))
                    Else
                        SalePrice2PercentBox.Text = ""
                    End If
                Else
                    SalePrice2PercentBox.Text = ""
                End If

                'compare to sale price 3 textbox
                If Val(SalePrice3Box.Text) > 0 Then
                    pricetopercentcalc = (Val(SalePriceBox.Text) - Val(SalePrice3Box.Text))
                    If pricetopercentcalc > 0 Then
                        pricetopercentcalc = (pricetopercentcalc / Val(SalePriceBox.Text)) * 100
                        SalePrice3PercentBox.Text = AppUtilities.FormatAmount(Format(pricetopercentcalc, "0.00"))
                    Else
                        SalePrice3PercentBox.Text = ""
                    End If
                Else
                    SalePrice3PercentBox.Text = ""
                End If

                AddHandler SalePrice2PercentBox.TextChanged, AddressOf txtsaleprice2percent_TEXTCHANGED
                AddHandler SalePrice2Box.TextChanged, AddressOf txtsaleprice2_TEXTCHANGED
                AddHandler SalePrice3Box.TextChanged, AddressOf txtsaleprice3_TEXTCHANGED
                AddHandler SalePrice3PercentBox.TextChanged, AddressOf txtsaleprice3percent_TEXTCHANGED

            Case "Sale Price 2 Amount"
                ' Detached while the percent box is written; otherwise its TextChanged would
                ' recompute this amount from the rounded percentage and fire this case again.
                RemoveHandler SalePrice2PercentBox.TextChanged, AddressOf txtsaleprice2percent_TEXTCHANGED
                Dim pricetopercentcalc As Decimal
                If Val(SalePrice2Box.Text) > 0 Then
                    pricetopercentcalc = (Val(SalePriceBox.Text) - Val(SalePrice2Box.Text))
                    If pricetopercentcalc > 0 Then
                        pricetopercentcalc = (pricetopercentcalc / Val(SalePriceBox.Text)) * 100
                        SalePrice2PercentBox.Text = AppUtilities.FormatAmount(Format(pricetopercentcalc, "0.00"))
                    Else
                        SalePrice2PercentBox.Text = ""
                    End If
                Else
                    SalePrice2PercentBox.Text = ""
                End If
                AddHandler SalePrice2PercentBox.TextChanged, AddressOf txtsaleprice2percent_TEXTCHANGED

            Case "Sale Price 2 Percent"
                ' Same guard in the other direction: the amount written below must not recompute
                ' the percentage it came from.
                RemoveHandler SalePrice2Box.TextChanged, AddressOf txtsaleprice2_TEXTCHANGED
                ' This is the inverse of the margin: main 200 at 25 percent takes off 50, giving
                ' 150.00. An empty percent box gives back the main price, and more than 100
                ' percent gives a negative amount.
                Dim minuspercent As Decimal = (Val(SalePriceBox.Text) * Val(SalePrice2PercentBox.Text)) / 100
                SalePrice2Box.Text = AppUtilities.FormatAmount(Format(Val(SalePriceBox.Text) - Convert.ToDouble(minuspercent), "0.00"))
                AddHandler SalePrice2Box.TextChanged, AddressOf txtsaleprice2_TEXTCHANGED

            Case "Sale Price 3 Amount"
                RemoveHandler SalePrice3PercentBox.TextChanged, AddressOf txtsaleprice3percent_TEXTCHANGED
                Dim pricetopercentcalc As Decimal
                If Val(SalePrice3Box.Text) > 0 Then
                    pricetopercentcalc = (Val(SalePriceBox.Text) - Val(SalePrice3Box.Text))
                    If pricetopercentcalc > 0 Then
                        pricetopercentcalc = (pricetopercentcalc / Val(SalePriceBox.Text)) * 100
                        SalePrice3PercentBox.Text = AppUtilities.FormatAmount(Format(pricetopercentcalc, "0.00"))
                    Else
                        SalePrice3PercentBox.Text = ""
                    End If
                Else
                    SalePrice3PercentBox.Text = ""
                End If
                AddHandler SalePrice3PercentBox.TextChanged, AddressOf txtsaleprice3percent_TEXTCHANGED

            Case "Sale Price 3 Percent"
                RemoveHandler SalePrice3Box.TextChanged, AddressOf txtsaleprice3_TEXTCHANGED
                Dim minuspercent As Decimal = (Val(SalePriceBox.Text) * Val(SalePrice3PercentBox.Text)) / 100
                SalePrice3Box.Text = AppUtilities.FormatAmount(Format(Val(SalePriceBox.Text) - Convert.ToDouble(minuspercent), "0.00"))
                AddHandler SalePrice3Box.TextChanged, AddressOf txtsaleprice3_TEXTCHANGED

        End Select


    End Sub

    ''' <summary>
    ''' Change text for sale price 2 in textbox.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Procedure contain call other procedure CALCULATION_OF_PERCENT with transmission text for calculating.</remarks>
    Private Sub txtsaleprice2_TEXTCHANGED(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice2Box.TextChanged
        CALCULATION_OF_PERCENT("Sale Price 2 Amount")
    End Sub

    ''' <summary>
    ''' Change text for sale price 2% in textbox.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Procedure contain call other procedure CALCULATION_OF_PERCENT with transmission text for calculating.</remarks>
    Private Sub txtsaleprice2percent_TEXTCHANGED(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice2PercentBox.TextChanged
        CALCULATION_OF_PERCENT("Sale Price 2 Percent")
    End Sub


    ''' <summary>
    ''' Change text for sale price 3 in textbox.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Procedure contain call other procedure CALCULATION_OF_PERCENT with transmission text for calculating.</remarks>
    Private Sub txtsaleprice3_TEXTCHANGED(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice3Box.TextChanged
        CALCULATION_OF_PERCENT("Sale Price 3 Amount")
    End Sub

    ''' <summary>
    ''' Change text for sale price 3% in textbox.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Procedure contain call other procedure CALCULATION_OF_PERCENT with transmission text for calculating.</remarks>
    Private Sub txtsaleprice3percent_TEXTCHANGED(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice3PercentBox.TextChanged
        CALCULATION_OF_PERCENT("Sale Price 3 Percent")
    End Sub

    ''' <summary>
    ''' Start calculator.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>By clicking on button calculator in form runs Windows calculator.</remarks>
    Private Sub btncalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcButton.Click
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

End Class
