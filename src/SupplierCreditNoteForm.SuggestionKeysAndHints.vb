' Drives keyboard and mouse behaviour on the supplier credit note form: an item search box with a
' drop-down suggestion list, a numeric filter for the tax box, a placeholder label for the
' description box and fixed Tab routing between fields. Suggestions come from the keys of
' ProductNameIndex. Picking one copies it into ItemTextBox and calls CommitSearchText, which loads
' the product when the name exists in the database. The SuggestionsShown flag connects the search
' box to its list: it is set just before focus moves into the list, so the search box's Leave
' handler skips hiding the list once.
Partial Public Class SupplierCreditNoteForm
    Inherits Form

    '------------item search-------------
    Private Sub HandleSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown
        ' Tab goes straight to the unit combo and closes any open suggestion list.
        If e.KeyCode = Keys.Tab Then
            UomComboBox.Focus()
            HideSuggestions()
            e.Handled = True
            Return
        End If

        ' Down or PageDown with the list already open selects the first entry. Otherwise the list
        ' is filled from ProductNameIndex, then opened.
        If e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                ' Set before Focus so the Leave event that focus change raises on ItemTextBox does
                ' not hide the list it just opened.
                SuggestionsShown = True
                ItemsListBox.Focus()
                e.Handled = True
                Return
            End If

            If ProductNameIndex.Count > 0 Then ItemsListBox.Visible = True
            ItemsListBox.BeginUpdate()
            For Each pair In ProductNameIndex
                ItemsListBox.Items.Add(pair.Key)
            Next
            ItemsListBox.EndUpdate()
            If ItemsListBox.Items.Count > 0 Then
                ' Each row gets 20 pixels, capped at 145. For example, 4 names give 80 and 12
                ' names give 145.
                If ItemsListBox.Items.Count < 10 Then
                    ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                Else
                    ItemsListBox.Height = 145
                End If
                ItemsListBox.SelectedIndex = 0
                SuggestionsShown = True
                ItemsListBox.Focus()
            End If
            e.Handled = True
        End If

        ' Same as the Down branch, but the list starts at its last entry.
        If e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                SuggestionsShown = True
                ItemsListBox.Focus()
                e.Handled = True
                Return
            End If

            If ProductNameIndex.Count > 0 Then ItemsListBox.Visible = True
            ItemsListBox.BeginUpdate()
            For Each pair In ProductNameIndex
                ItemsListBox.Items.Add(pair.Key)
            Next
            ItemsListBox.EndUpdate()
            If ItemsListBox.Items.Count > 0 Then
                If ItemsListBox.Items.Count < 10 Then
                    ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                Else
                    ItemsListBox.Height = 145
                End If
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                SuggestionsShown = True
                ItemsListBox.Focus()
            End If
            e.Handled = True
        End If

    End Sub


    Private Sub HandleSuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsListBox.KeyDown
        ' Enter accepts the highlighted name and commits it. Escape closes the list and keeps the
        ' typed text.
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            UomComboBox.Focus()
            CommitSearchText()
            HideSuggestions()
            e.Handled = True
        End If
        If e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub


    Private Sub SelectSuggestionOnClick(sender As Object, e As MouseEventArgs) Handles ItemsListBox.MouseClick
        ' The guard makes clicks on an empty list, or a click that selects nothing, do nothing.
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            CommitSearchText()
            UomComboBox.Focus()
            HideSuggestions()
        End If
    End Sub

    Private Sub HideSuggestionsOnLeave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        ' Leaving because focus moved into the suggestion list clears the flag and keeps the list
        ' open. Any other departure hides it.
        If SuggestionsShown Then
            SuggestionsShown = False
            Return
        End If

        HideSuggestions()

    End Sub

    Private Sub HandleListPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        ' Marking Tab as an input key stops the default focus move, so only the explicit move to
        ' the unit combo happens after the selection is committed.
        If e.KeyData = Keys.Tab Then

            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            CommitSearchText()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If

    End Sub

    Private Sub HandleSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        ' Tab in the search box commits whatever was typed, even without a suggestion chosen.
        If e.KeyData = Keys.Tab Then
            CommitSearchText()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub CommitSearchText()
        ' Skipped while the form is closing, so a Leave or Tab during shutdown does not run a
        ' database lookup. Empty text is left as it is.
        If Not _isClosing Then
            If ItemTextBox.Text <> "" Then
                ' The text is trimmed and title-cased first. A product is loaded only when that
                ' name exists in the database.
                ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
                    LoadProductByName(Trim(ItemTextBox.Text))
                End If
            End If
        End If
    End Sub

    '------------keypressing-------------
    Private Sub FilterNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        ' Only digits, control keys such as Backspace, and the decimal point are accepted.
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' A second decimal point is rejected.
        If Me.ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If


        If Me.ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.ItemTaxComboBox.SelectionStart > Me.ItemTaxComboBox.Text.IndexOf(".") Then
            ' Allows at most two digits after the point, and only when the caret is after it. For
            ' "12.50", the length 5 minus the point's index 2 gives 3, so a further digit is
            ' blocked.
            If Me.ItemTaxComboBox.Text.Length - Me.ItemTaxComboBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    '------------description box focus or lost focus------------- 

    Private Sub HidePromptPanel(sender As Object, e As EventArgs) Handles ProductDescTextBox.GotFocus
        ' DescriptionLabel acts as a placeholder over the description box. It hides on focus and
        ' reappears on blur only if the box is blank or whitespace.
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdatePromptVisibility(sender As Object, e As EventArgs) Handles ProductDescTextBox.LostFocus
        If Trim(ProductDescTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub HidePromptAndFocusInput(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescTextBox.Focus()
    End Sub

    Private Sub HidePromptIfFilled(sender As Object, e As EventArgs) Handles ProductDescTextBox.TextChanged
        If ProductDescTextBox.Text.Length > 0 Then DescriptionLabel.Visible = False
    End Sub


    Private Sub ItemTaxComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        ' Records that the tax list was closed.
        _itemTaxListClosed = True
    End Sub

    Private Sub CessComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        ' Records that the cess list was closed.
        _cessListClosed = True
    End Sub

    Private Sub UpdateCodeLabel(sender As Object, e As EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked Then
            ' The caption follows the configured Defaults.SerialLabel. Any value other than the
            ' three listed shows "Serial No.".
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

    Private Sub SetItemCodeLabel(sender As Object, e As EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked Then TaggingTextLabel.Text = "Item Code"
    End Sub

    Private Sub FocusNextField(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs on Shown, after the form is visible, so the first field can actually take focus.
        TypeComboBox.Focus()
    End Sub

    Private Sub FocusAlternateField(sender As Object, e As PreviewKeyDownEventArgs) Handles StateComboBox.PreviewKeyDown
        ' Tab from the state combo jumps to CodeTextBox. The KeyDown handler below marks the same
        ' key handled, so no second move follows.
        If e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If

    End Sub

    Private Sub SuppressTabKey(sender As Object, e As KeyEventArgs) Handles StateComboBox.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    Private Sub RoutePreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        ' Passes the form, sender and event arguments together with a fixed number to a new
        ' NumericTypes instance.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub SuppressTabOnKeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    Private Sub SuppressListNavigationKeys(sender As Object, e As KeyEventArgs)
        ' Home, End, Up and Down are swallowed so they do not move the selection in the control
        ' this handler is attached to.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub


    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim FX As New GstCalculatorForm

        ' Opens the GST calculator as a modal dialog owned by this form and waits until it closes.
        FX.ShowDialog(Me)
    End Sub
End Class
