' Lets the user define an alternate unit for an item against its base unit: how many of the unit
' make one base unit, how its sale price is set (fixed, margin amount or margin percent), MRP,
' minimum sale price and whether it is the default sales unit. The Friend fields carry state both
' ways: Load reads them to fill the controls, and SetButton_Click writes the trimmed entries back
' into them before closing with DialogResult.OK. Two labels are recomputed as the conversion and
' price factors change. Each price box filters keystrokes so its text stays numeric.
Imports System.Data.SqlServerCe
Imports System.Globalization
Public Class UnitSettingsForm
    Dim connetionString As String = BillingData.GetConnectionString()
    Dim cnn As SqlCeConnection = New SqlCeConnection(connetionString)
    ''' <summary>
    ''' These fields are read only during Load, so values assigned after the form has loaded are not
    ''' shown; SetButton_Click overwrites all but the base unit name and base price.
    ''' </summary>
    Friend _baseUnitName As String = String.Empty
    Friend _basePrice As Decimal = 0.0
    Friend _unitName As String = String.Empty
    Friend _conversionFactorText As String = String.Empty
    ''' <summary>
    ''' SetButton_Click stores "FIXED", "MARGIN AMOUNT" or "MARGIN PERCENT" here. showpreviousvalue
    ''' matches these exact strings and leaves the fixed layout for anything else, including empty.
    ''' </summary>
    Friend _priceMode As String = String.Empty
    Friend _priceValue As String = String.Empty
    Friend _minSalePrice As String = String.Empty
    Friend _mrp As String = String.Empty
    ''' <summary>
    ''' A non-empty value means this unit is the default sales unit. SetButton_Click stores the unit
    ''' name here, or empty when the box is unchecked.
    ''' </summary>
    Friend _defaultUnitName As String = String.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Private Sub UnitSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the icon associated with the running executable.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        loadunit()
        loaditemfactorspricefactor()
        BaseUnitTextBox.Text = _baseUnitName
        ' Shows "= 0" until a conversion factor exists; restoring a previous factor in
        ' showpreviousvalue rewrites it through ConversionFactorTextBox_TextChanged.
        InventoryBaseLabel.Text = "1 " & _baseUnitName & "   = 0 " & Trim(UnitComboBox.Text)
        setinventorybase()
        ' Forces the fixed-price layout first, so an empty or unknown saved mode still leaves a
        ' consistent set of visible boxes; showpreviousvalue runs afterwards so its radio choice
        ' takes effect.
        FixedPerUnitRadio.Checked = True
        showpreviousvalue()
    End Sub
    Private Sub showpreviousvalue()
        ' The unit is restored before the conversion factor because setting
        ' ConversionFactorTextBox.Text raises TextChanged, which rebuilds both labels from the
        ' combo's current text.
        UnitComboBox.Text = _unitName
        ConversionFactorTextBox.Text = _conversionFactorText
        If _defaultUnitName <> String.Empty Then
            DefaultSalesUnitCheckBox.Checked = True
        End If
        ' Each radio is set before its text box because the CheckedChanged handlers empty the
        ' other mode's boxes; the reverse order would wipe the restored value.
        Select Case _priceMode
            Case "FIXED"
                FixedPerUnitRadio.Checked = True
                FixedPriceTextBox.Text = _priceValue
            Case "MARGIN AMOUNT"
                MarginPerUnitRadio.Checked = True
                MarginAmountTextBox.Text = _priceValue
            Case "MARGIN PERCENT"
                MarginPerUnitRadio.Checked = True
                MarginPercentTextBox.Text = _priceValue
        End Select
        MrpTextBox.Text = _mrp
        MinSalePriceTextBox.Text = _minSalePrice
    End Sub
    Private Sub loaditemfactorspricefactor()
        MarginAmountCurrencyLabel.Text = Defaults.CurrencySymbol
        FixedPriceCurrencyLabel.Text = Defaults.CurrencySymbol
        MrpCurrencyLabel.Text = Defaults.CurrencySymbol
        MinSalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub
    Private Sub loadunit()
        With UnitComboBox
            ' Redrawing is suspended while the list is bound. Display and value both come from
            ' UnitName, so the combo text is the unit name itself.
            .BeginUpdate()
            .DataSource = BillingData.LoadLookupTable("unit")
            .ValueMember = "UnitName"
            .DisplayMember = "UnitName"
            .EndUpdate()
            ' Selects the first unit so the labels have a name before any previous value is
            ' restored.
            .SelectedIndex = 0
        End With
    End Sub
    Private Sub ConversionFactorTextBox_TextChanged(sender As Object, e As EventArgs) Handles ConversionFactorTextBox.TextChanged
        ' Val reads the leading number, so empty text shows 0 and "12" gives e.g. "1 Box   = 12
        ' Piece".
        InventoryBaseLabel.Text = "1 " & _baseUnitName & "   = " & Val(ConversionFactorTextBox.Text) & " " & Trim(UnitComboBox.Text)
        setinventorybase()
    End Sub
    Private Sub ConversionFactorTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ConversionFactorTextBox.KeyPress
        ' Digits, control keys such as Backspace, and '.' pass. Val stops at a second dot, so
        ' "1.2.3" is read as 1.2.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub PriceFactorTextBox_TextChanged(sender As Object, e As EventArgs) Handles PriceFactorTextBox.TextChanged
        setinventorybase()
    End Sub
    ''' <summary>
    ''' Rebuilds PriceLabel as the price of one unit: base price divided by the conversion factor,
    ''' times the price factor. Example: base price 120, factor 12, price factor 1 gives 120 / 12 *
    ''' 1 = 10, shown as "1 Piece = &lt;symbol&gt; 10.00". A zero or empty conversion factor shows
    ''' 0.00 instead of dividing. An empty price factor reads as 0 and also yields 0.00.
    ''' </summary>
    Private Sub setinventorybase()
        If Val(ConversionFactorTextBox.Text) = 0 And _basePrice = 0 Then
            ' N2 with the en-IN culture uses Indian digit grouping, e.g. 123456.5 becomes
            ' 1,23,456.50.
            PriceLabel.Text = "1 " & Trim(UnitComboBox.Text) & " = " & Defaults.CurrencySymbol & " " & 0.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Exit Sub
        ElseIf Val(ConversionFactorTextBox.Text) = 0 And _basePrice <> 0 Then
            PriceLabel.Text = "1 " & Trim(UnitComboBox.Text) & " = " & Defaults.CurrencySymbol & " " & 0.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Exit Sub
        ElseIf Val(ConversionFactorTextBox.Text) <> 0 And _basePrice <> 0 Then
            Dim basepriceconversiontoinv As Decimal = 0.0
            basepriceconversiontoinv = _basePrice / Val(ConversionFactorTextBox.Text)
            basepriceconversiontoinv = basepriceconversiontoinv * Val(PriceFactorTextBox.Text)
            PriceLabel.Text = "1 " & Trim(UnitComboBox.Text) & " = " & Defaults.CurrencySymbol & " " & basepriceconversiontoinv.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Exit Sub
        End If
    End Sub
    Private Sub PriceFactorTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PriceFactorTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second '.' is refused once the text already holds one.
        If PriceFactorTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Once two digits follow the dot, further digits are refused. Example: "12.34" has the dot
        ' at index 2 and length 5, and 5 - 2 = 3 blocks the key. The whole text is measured, not
        ' the caret position, so digits typed before the dot are refused too.
        If PriceFactorTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim pos As Decimal = PriceFactorTextBox.Text.IndexOf(".")
                Dim len As Decimal = PriceFactorTextBox.Text.Length
                If (len - pos) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Escape closes without going through SetButton_Click, so the Friend fields keep their
    ''' incoming values.
    ''' </summary>
    Private Sub UnitSettingsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Choosing fixed pricing empties both margin boxes, so switching back to margin starts from
    ''' empty boxes. The margin handler empties the fixed box in the same way.
    ''' </summary>
    Private Sub itempricefixed_CheckedChanged(sender As Object, e As EventArgs) Handles FixedPerUnitRadio.CheckedChanged
        If FixedPerUnitRadio.Checked = True Then
            FixedPriceCurrencyLabel.Visible = True
            FixedPriceTextBox.Visible = True
            MarginAmountTextBox.Text = ""
            MarginPercentTextBox.Text = ""
            OrLabel.Visible = False
            MarginAmountLabel.Visible = False
            MarginAmountCurrencyLabel.Visible = False
            MarginPercentLabel.Visible = False
            MarginPercentCurrencyLabel.Visible = False
            MarginAmountTextBox.Visible = False
            MarginPercentTextBox.Visible = False
        End If
    End Sub
    Private Sub itempricemargin_CheckedChanged(sender As Object, e As EventArgs) Handles MarginPerUnitRadio.CheckedChanged
        If MarginPerUnitRadio.Checked = True Then
            FixedPriceCurrencyLabel.Visible = False
            FixedPriceTextBox.Visible = False
            FixedPriceTextBox.Text = ""
            OrLabel.Visible = True
            MarginAmountLabel.Visible = True
            MarginAmountCurrencyLabel.Visible = True
            MarginPercentLabel.Visible = True
            MarginPercentCurrencyLabel.Visible = True
            MarginAmountTextBox.Visible = True
            MarginPercentTextBox.Visible = True
        End If
    End Sub
    Private Sub SetButton_Click(sender As Object, e As EventArgs) Handles SetButton.Click
        ' When IsAdminMode is true, the dialog shows a notice and nothing is written back.
        If AccessControl.IsAdminMode Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            ' Only the unit and the conversion factor are required. Price, MRP and minimum price
            ' may be left empty and are then stored as empty strings.
            If Trim(UnitComboBox.Text) = "" OrElse Trim(ConversionFactorTextBox.Text) = "" Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            _unitName = Trim(UnitComboBox.Text)
            _conversionFactorText = Trim(ConversionFactorTextBox.Text)
            _minSalePrice = Trim(MinSalePriceTextBox.Text)
            _mrp = Trim(MrpTextBox.Text)
            If DefaultSalesUnitCheckBox.Checked = True Then
                _defaultUnitName = _unitName
            Else
                _defaultUnitName = String.Empty
            End If
            If FixedPerUnitRadio.Checked = True Then
                _priceMode = "FIXED"
                _priceValue = Trim(FixedPriceTextBox.Text)
            Else
                ' Margin mode defaults to "MARGIN PERCENT" with an empty value. A filled amount
                ' switches it to "MARGIN AMOUNT". The percent box is checked last, so it wins if
                ' both boxes hold text.
                _priceMode = "MARGIN PERCENT"
                _priceValue = String.Empty
                If Trim(MarginAmountTextBox.Text) <> "" Then
                    _priceMode = "MARGIN AMOUNT"
                    _priceValue = Trim(MarginAmountTextBox.Text)
                End If
                If Trim(MarginPercentTextBox.Text) <> "" Then
                    _priceMode = "MARGIN PERCENT"
                    _priceValue = Trim(MarginPercentTextBox.Text)
                End If
            End If


            ' DialogResult is set before Close so ShowDialog returns OK only for a saved edit.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same filter as PriceFactorTextBox_KeyPress: one dot and at most two decimals,
    ''' measured over the whole text.
    ''' </summary>
    Private Sub FixedPriceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles FixedPriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If FixedPriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If FixedPriceTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim pos As Decimal = FixedPriceTextBox.Text.IndexOf(".")
                Dim len As Decimal = FixedPriceTextBox.Text.Length
                If (len - pos) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same one-dot, two-decimal filter, applied to the margin amount.
    ''' </summary>
    Private Sub MarginAmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MarginAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If MarginAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MarginAmountTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim pos As Decimal = MarginAmountTextBox.Text.IndexOf(".")
                Dim len As Decimal = MarginAmountTextBox.Text.Length
                If (len - pos) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The percent box takes whole numbers only, so it allows no dot.
    ''' </summary>
    Private Sub MarginPercentTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MarginPercentTextBox.KeyPress
        'allows 0 to 9 and enter key and backspace key
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Clearing happens only while this box has focus. Typed input therefore makes the two margin
    ''' boxes exclusive, while programmatic changes from showpreviousvalue or the radio handlers
    ''' leave the other box alone.
    ''' </summary>
    Private Sub MarginAmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles MarginAmountTextBox.TextChanged
        If MarginAmountTextBox.Focused = True Then
            MarginPercentTextBox.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' This mirrors MarginAmountTextBox_TextChanged: typing a percent empties the amount box.
    ''' </summary>
    Private Sub MarginPercentTextBox_TextChanged(sender As Object, e As EventArgs) Handles MarginPercentTextBox.TextChanged
        If MarginPercentTextBox.Focused = True Then
            MarginAmountTextBox.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Uses the same one-dot, two-decimal filter for MRP.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim pos As Decimal = MrpTextBox.Text.IndexOf(".")
                Dim len As Decimal = MrpTextBox.Text.Length
                If (len - pos) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same one-dot, two-decimal filter for the minimum sale price.
    ''' </summary>
    Private Sub MinSalePriceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If MinSalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MinSalePriceTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim pos As Decimal = MinSalePriceTextBox.Text.IndexOf(".")
                Dim len As Decimal = MinSalePriceTextBox.Text.Length
                If (len - pos) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
End Class
