' Drives the item-name suggestion list, a decimal filter on the tax field and the description hint
' label on the supplier debit note form. Down/PageDown or Up/PageUp in ItemTextBox fills
' ItemsListBox from the keys of _lookupMap and moves focus into it, setting _ignoreNextLeave so
' the Leave handler keeps the list open during that hand-off. Enter, Tab or a click in the list
' copies the chosen name back, runs CommitEntry to tidy the name and load a matching product,
' moves focus to UomComboBox and calls HideSuggestions. Other handlers set the tagging caption,
' record when the tax and cess drop-downs close, and send Tab from StateComboBox straight to
' CodeTextBox.
Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tab here only moves focus and hides the list; committing the typed name on Tab is done by
    ''' OnFieldPreviewKeyDown.
    ''' </summary>
    Private Sub OnInputKeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UomComboBox.Focus()
            HideSuggestions()
            e.Handled = True
            Exit Sub
        End If
        ' Down or PageDown selects the first row if the list is already showing; otherwise the
        ' list is filled from _lookupMap first.
        If e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                ' The flag is set before Focus because moving focus raises ItemTextBox.Leave, and
                ' without it OnSuggestionLeave would hide the list just opened.
                _ignoreNextLeave = True
                ItemsListBox.Focus()
                e.Handled = True
                Exit Sub
            Else
                If _lookupMap.Count > 0 Then
                    ItemsListBox.Visible = True
                End If
                ItemsListBox.BeginUpdate()
                ' Only the keys of _lookupMap are listed; the values are not used here.
                For Each i As KeyValuePair(Of String, String) In _lookupMap
                    ItemsListBox.Items.Add(i.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    ' Fewer than 10 rows get 20 px each, so 4 items give a height of 80; from 10
                    ' rows on the height stays at 145.
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = 0
                    _ignoreNextLeave = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
        ' Up or PageUp mirrors the Down branch but selects the last row instead, so with 5 items
        ' the index is 4.
        If e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                _ignoreNextLeave = True
                ItemsListBox.Focus()
                e.Handled = True
                Exit Sub
            Else
                If _lookupMap.Count > 0 Then
                    ItemsListBox.Visible = True
                End If
                ItemsListBox.BeginUpdate()
                For Each i As KeyValuePair(Of String, String) In _lookupMap
                    ItemsListBox.Items.Add(i.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                    _ignoreNextLeave = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts the highlighted name; Escape closes the list and leaves the typed text as it
    ''' is.
    ''' </summary>
    Private Sub OnSuggestionAcceptOrCancel(sender As Object, e As KeyEventArgs) Handles ItemsListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            UomComboBox.Focus()
            CommitEntry()
            HideSuggestions()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub
    Private Sub OnSuggestionMouseSelect(sender As Object, e As MouseEventArgs) Handles ItemsListBox.MouseClick
        ' Acts only when a row is actually selected, so a click on an empty list or on blank space
        ' changes nothing.
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            CommitEntry()
            UomComboBox.Focus()
            HideSuggestions()
        End If
    End Sub
    Private Sub OnSuggestionLeave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        ' The flag is one-shot: it lets exactly one Leave pass without hiding the list and then
        ' resets.
        If _ignoreNextLeave Then
            _ignoreNextLeave = False
        Else
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' Marking Tab as an input key keeps it from being used for focus navigation, so the accept
    ''' steps here decide where focus goes.
    ''' </summary>
    Private Sub OnSuggestionPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            CommitEntry()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub
    Private Sub OnFieldPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            CommitEntry()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' Skipped while _isClosing is set, and empty text is left alone; otherwise the trimmed text
    ''' goes through AppUtilities.ToTitleCase, and if DatabaseChecks.ProductNameExists finds that
    ''' name, FillProductByName loads the product.
    ''' </summary>
    Private Sub CommitEntry()
        If _isClosing = False Then
            If ItemTextBox.Text = "" Then
            Else
                ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
                    FillProductByName(Trim(ItemTextBox.Text))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, control keys and a single dot, with at most two digits after the dot.
    ''' </summary>
    Private Sub OnDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Example: with text "12.50" the dot is at index 2 and 5 - 2 = 3, so a digit typed after
        ' the dot is rejected, while "12.5" gives 2 and still takes one more.
        If ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") AndAlso (ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub
    Private Sub HideHintLabel(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    ''' <summary>
    ''' The hint is shown again only when the box is left holding blank or whitespace-only text.
    ''' </summary>
    Private Sub UpdateHintVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    Private Sub OnHintClick(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Any text, even spaces, hides the hint; clearing the box does not bring it back until the box
    ''' loses focus.
    ''' </summary>
    Private Sub OnEntryTextChanged(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' This handler only ever sets _itemTaxListClosed to True; it never clears it.
    ''' </summary>
    Private Sub ItemTaxComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        _itemTaxListClosed = True
    End Sub
    Private Sub CessComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        _cessListClosed = True
    End Sub
    Private Sub UpdateCaptionFromMode(sender As Object, e As EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked = True Then
            ' The caption follows Defaults.SerialLabel, and any value other than the three named
            ' ones falls back to "Serial No.".
            Select Case Defaults.SerialLabel
                Case "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        End If
    End Sub
    Private Sub OnItemCodeChecked(sender As Object, e As EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked = True Then
            TaggingTextLabel.Text = "Item Code"
        End If
    End Sub
    ''' <summary>
    ''' Shown is used because a control can only take focus once the form is visible.
    ''' </summary>
    Private Sub FocusValueBox(sender As Object, e As EventArgs) Handles Me.Shown
        TransactionTypeBox.Focus()
    End Sub
    Private Sub OnPreviewTabToNext(sender As Object, e As PreviewKeyDownEventArgs) Handles StateComboBox.PreviewKeyDown
        ' Tab from StateComboBox jumps straight to CodeTextBox rather than following the tab order.
        ' The KeyDown handler below swallows the same key.
        If e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub OnTabKeySwallow(sender As Object, e As KeyEventArgs) Handles StateComboBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Passes the form, the sender and the preview-key arguments as one array to
    ''' NumericTypes.Execute together with a fixed number.
    ''' </summary>
    Private Sub OnPreviewKeyDownGuarded(sender As Object, e As PreviewKeyDownEventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
    Private Sub OnTabKeySwallowAlt(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Marking Home, End, Up and Down as handled stops the raising control from acting on those
    ''' keys.
    ''' </summary>
    Private Sub OnNavigationKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub CalculateButton_Click(sender As Object, e As EventArgs) Handles CalculateButton.Click
        ' ShowDialog(Me) makes this form the calculator's owner, and Using disposes the calculator
        ' once it closes.
        Using calculator As New GstCalculatorForm
            calculator.ShowDialog(Me)
        End Using
    End Sub

End Class
