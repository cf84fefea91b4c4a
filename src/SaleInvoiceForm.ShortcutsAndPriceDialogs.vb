' Handles the sale invoice form's keyboard shortcuts, input tidying and helper dialogs for sale
' price, discount and area. Each dialog-opening handler first stores the item name and the "One
' Click Sale" marker on DashboardForm, then shows the dialog modally with this form as owner. The
' Friend methods accept plain strings and write the results into SalePriceBox, DiscountBox, QtyBox
' and DescriptionBox. LoadPrintSettings fills the three print flags from the settings table, and
' the CessCombo handlers limit what can be typed and rerun ApplyDiscountAndRates.
Imports System.Data.SqlServerCe

Partial Public Class SaleInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by LoadPrintSettings. When the row or the column is missing, the document type is
    ''' printed and the time and operator name are not.
    ''' </summary>
    Dim printDocType, printTime, printOperatorName As Boolean

    ''' <summary>
    ''' Modifiers must equal Control exactly, so Ctrl+Shift+S does not save. Clicking the buttons
    ''' sends the shortcuts through the same handlers as the mouse.
    ''' </summary>
    Private Sub HandleFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            e.Handled = True
            Me.Close()
            Exit Sub
        End If
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton2.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton2.PerformClick()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub FormatClientNameOnLeave(sender As Object, e As EventArgs) Handles ClientBox.Leave
        ClientBox.Text = AppUtilities.ToTitleCase(Trim(ClientBox.Text))
    End Sub

    Private Sub OpenSalePriceDialog(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        ' Focus moves to SalePriceBox even when the price is zero and no dialog opens.
        If Trim(ItemLabel.Text) <> String.Empty Then
            SalePriceBox.Focus()
            If Val(SalePriceBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentType = Trim(ItemLabel.Text)
                My.Forms.DashboardForm.DocumentNumber = "One Click Sale"
                Dim salePriceDialog As New SalePriceForm : salePriceDialog.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For an inclusive price, the tax is taken out by dividing by (1 + rate/100). For example,
    ''' price 118 at rate 18 gives 118 / 1.18 = 100.00. The result is rounded to two places and then
    ''' passed through FormatAmount. An exclusive price, or an empty rate, is copied as is. Val
    ''' turns non-numeric text into 0, but CDec throws on a non-numeric rate.
    ''' </summary>
    Friend Sub ComputeUnitPrice(price As String, ratePercent As String, isInclusive As Boolean)
        If ItemLabel.Text <> String.Empty AndAlso Trim(price) <> String.Empty Then
            If isInclusive Then
                If ratePercent <> String.Empty Then
                    Dim netPrice As Decimal = CDec(ratePercent) / 100 : netPrice += 1 : netPrice = CDec(Val(price)) / netPrice
                    SalePriceBox.Text = AppUtilities.FormatAmount(CDec(Format(netPrice, "0.00")))
                Else
                    SalePriceBox.Text = CDec(Val(price))
                End If
            Else
                SalePriceBox.Text = CDec(Val(price))
            End If
        End If
    End Sub

    Private Sub OpenDiscountDialog(sender As Object, e As EventArgs) Handles DiscountCalcButton.Click
        If Trim(ItemLabel.Text) <> String.Empty And Trim(SalePriceBox.Text) <> String.Empty Then
            DiscountBox.Focus()
            If Val(SalePriceBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentNumber = "One Click Sale"
                Dim discountDialog As New DiscountCalculatorForm : discountDialog.ShowDialog(Me)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns a discount amount into a percentage of the sale price. For example, 25 off 200 gives
    ''' 12.50. DiscountBox is left untouched unless the price is positive and the discount is
    ''' smaller than the price.
    ''' </summary>
    Friend Sub ComputeDiscountPercent(discountAmount As String)
        If Trim(discountAmount) <> String.Empty And Trim(SalePriceBox.Text) <> String.Empty Then
            If Val(SalePriceBox.Text) > 0 AndAlso Val(discountAmount) < Val(SalePriceBox.Text) Then
                Dim percent As Decimal = 0
                percent = Val(discountAmount) / Val(SalePriceBox.Text) * 100
                DiscountBox.Text = Format(percent, "0.00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Open throws if _connection is already open, so the connection must be closed before this is
    ''' called. Only the first row of the settings table is read.
    ''' </summary>
    Private Sub LoadPrintSettings()
        _connection.Open()
        Dim query As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings" : Dim reader As SqlCeDataReader : Dim command As New SqlCeCommand(query, _connection)
        reader = command.ExecuteReader()
        If reader.Read = True Then
            If reader.Item("PrintDocType") IsNot DBNull.Value Then
                If CBool(reader.Item("PrintDocType")) Then
                    printDocType = True
                Else
                    printDocType = False
                End If
            Else
                printDocType = True
            End If

            If reader.Item("PrintOperatorName") IsNot DBNull.Value Then
                If CBool(reader.Item("PrintOperatorName")) Then
                    printOperatorName = True
                Else
                    printOperatorName = False
                End If
            Else
                printOperatorName = False
            End If

            If reader.Item("PrintTime") IsNot DBNull.Value Then
                If CBool(reader.Item("PrintTime")) Then
                    printTime = True
                Else
                    printTime = False
                End If
            Else
                printTime = False
            End If
        Else
            printDocType = True : printOperatorName = False : printTime = False
        End If
        reader.Close()
        _connection.Close()
    End Sub


    Dim expiryDate As String
    Private Sub ShowExpiryDate(sender As Object, e As EventArgs) Handles SerialNoBox.TextChanged
        ' The label is hidden on every change, so a stale expiry never stays visible while the
        ' serial is edited.
        expiryDate = String.Empty
        ExpiryDateLabel.Visible = False
        ' The lookup only runs when Defaults.ShowUnitColumn is on.
        If Defaults.ShowUnitColumn = True Then
            If Trim(SerialNoBox.Text) <> String.Empty Then
                expiryDate = BillingData.GetSerialExpiryDate(ItemLabel.Text, Trim(SerialNoBox.Text))
                ' The stored text must parse with CDate. It is shown as a two-digit day, an
                ' abbreviated month and a four-digit year.
                If expiryDate <> String.Empty Then ExpiryDateLabel.Visible = True : ExpiryDateLabel.Text = "Expiry : " & Format(CDate(expiryDate), "dd/MMM/yyyy") Else ExpiryDateLabel.Visible = False
            End If
        End If
    End Sub

    Private Sub PrefixLeadingZeroPercent(sender As Object, e As EventArgs) Handles DiscountBox.Leave
        ' Turns ".5" into "0.5". Text whose Val is not positive, such as "." or ".0", is left as
        ' typed.
        If Val(DiscountBox.Text) > 0 Then
            If Trim(DiscountBox.Text).StartsWith(".") = True Then DiscountBox.Text = 0 & Trim(DiscountBox.Text)
        End If
    End Sub

    Private Sub PrefixLeadingZeroAmount(sender As Object, e As EventArgs) Handles CessCombo.Leave
        If Val(CessCombo.Text) > 0 Then
            If Trim(CessCombo.Text).StartsWith(".") = True Then CessCombo.Text = 0 & Trim(CessCombo.Text)
        End If
    End Sub


    Private Sub ValidateNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessCombo.KeyPress
        ' Only digits, control keys and a dot are accepted.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
        ' A second dot is refused. No Exit Sub is needed here, because the checks below act only
        ' on digits.
        If CessCombo.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        If CessCombo.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If (CessCombo.SelectionStart > CessCombo.Text.IndexOf(".")) Then
                    ' Stops a third decimal digit typed after the dot. For example, "12.34" has
                    ' length 5 and the dot at index 2, so 5 − 2 = 3 and the key is blocked. Digits
                    ' typed before the dot are still allowed.
                    If CessCombo.Text.Length - CessCombo.Text.IndexOf(".") = 3 Then e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub RecalculateOnChange(sender As Object, e As EventArgs) Handles CessCombo.SelectedIndexChanged
        ApplyDiscountAndRates()
    End Sub

    Private Sub ResetOversizedAmount(sender As Object, e As EventArgs) Handles CessCombo.TextChanged
        ' Values above 999 reset to "0", and the caret moves to the end. Recalculation still runs
        ' on every text change.
        If Val(CessCombo.Text) > 999 Then CessCombo.Text = 0 : CessCombo.Select(CessCombo.Text.Length, 0)
        ApplyDiscountAndRates()
    End Sub

    Private Sub ToggleAreaPanel(sender As Object, e As EventArgs) Handles UomCombo.Leave
        ' The match is exact and case-sensitive, so only these five spellings show the area link.
        If UomCombo.Text = "SQY" OrElse UomCombo.Text = "SQM" OrElse UomCombo.Text = "SQF" OrElse UomCombo.Text = "SQFT" OrElse UomCombo.Text = "SQ FT" Then AreaCalcLink.Visible = True Else AreaCalcLink.Visible = False
    End Sub

    Private Sub OpenAreaCalculator(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalcLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = ItemLabel.Text : My.Forms.DashboardForm.DocumentNumber = "One Click Sale"
        Dim areaDialog As New AreaCalculatorForm : areaDialog.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Nothing changes when length or width is blank.
    ''' </summary>
    Friend Sub UpdateDimensionSummary(length As String, width As String, quantity As String, showDescription As Boolean)
        If Trim(length) <> String.Empty And Trim(width) <> String.Empty Then
            ' Quantity becomes length × width × count, rounded to two places. For example, 10 × 12
            ' × 2 gives 240.
            QtyBox.Text = AppUtilities.FormatAmount(CDec(Math.Round(Val(length) * Val(width) * Val(quantity), 2)))
            If showDescription = True Then
                Select Case UomCombo.Text
                    Case "SQF"
                        DescriptionBox.Text = "Dimension/Size : " & length & " FT x " & width & " FT   Quantity : " & quantity
                    Case "SQY"
                        DescriptionBox.Text = "Dimension/Size : " & length & " YARD x " & width & " YARD   Quantity : " & quantity
                    Case "SQM"
                        DescriptionBox.Text = "Dimension/Size : " & length & " METRE x " & width & " METRE   Quantity : " & quantity
                    ' SQFT and "SQ FT" show the area link but fall through to here, so their
                    ' description has no unit names.
                    Case Else
                        DescriptionBox.Text = "Dimension/Size : " & length & " x " & width & "   Quantity : " & quantity
                End Select
            Else
                DescriptionBox.Text = ""
            End If
            QtyBox.Focus()
        End If
    End Sub
End Class
