''' <summary>
''' Collects a printed date and a quantity, and switches its layout between an expiry-date mode and
''' a manufacturing-date mode that also shows the expire-after fields. On load, the period type box
''' starts at its first entry. The set, reset and close buttons each only close the form. The
''' closing handler passes the form, sender and closing arguments to NumericTypes.Execute with a
''' fixed number. The quantity box filters keystrokes, and the set button is enabled only while the
''' quantity reads above zero.
''' </summary>
Public Class SetExpiryDateForm
    Private Sub frmsetexpirydate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ExpirePeriodTypeBox.SelectedIndex = 0
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles SetExpiryButton.Click
        Me.Close()
    End Sub

    Private Sub rbexpiry_CheckedChanged(sender As Object, e As EventArgs) Handles ExpiryDateRadio.CheckedChanged
        ' Each radio handler acts only when its own button becomes checked, so the uncheck event
        ' of the other radio changes nothing.
        If ExpiryDateRadio.Checked = True Then
            Me.Height = 236
            PrintedDateLabel.Text = "Expiry Date"
            HintLabel.Location = New Point(40, 210)
            SetExpiryButton.Location = New Point(206, 153)
            ResetButton.Location = New Point(150, 153)
            ExpireAfterLabel.Visible = False
            ExpireAfterTextBox.Visible = False
            ExpirePeriodTypeBox.Visible = False
        End If
    End Sub

    Private Sub rbmfg_CheckedChanged(sender As Object, e As EventArgs) Handles MfgDateRadio.CheckedChanged
        If MfgDateRadio.Checked = True Then
            Me.Height = 275
            PrintedDateLabel.Text = "Mfg./Packaging Date"
            HintLabel.Location = New Point(36, 249)
            SetExpiryButton.Location = New Point(206, 201)
            ResetButton.Location = New Point(150, 201)
            ExpireAfterLabel.Visible = True
            ExpireAfterTextBox.Visible = True
            ExpirePeriodTypeBox.Visible = True
        End If
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub frmsetexpirydate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        Me.Close()
    End Sub

    Private Sub txtreqqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        ' With decimals enabled on the dashboard form, the box accepts digits, control keys and
        ' one dot; otherwise it accepts only digits and control keys.
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
            Else
                If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If

                If QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                    Dim dotposition As Integer = QuantityBox.Text.IndexOf(".")
                    ' Counts the characters from the dot to the end, dot included: "12.345" has
                    ' the dot at 2 and length 6, which gives 4.
                    Dim IndexOfDot As Integer = QuantityBox.Text.Length - dotposition

                    ' This blocks a fourth decimal digit typed after the dot with nothing
                    ' selected, while "12.34" gives 3 and still accepts one.
                    If IndexOfDot = 4 AndAlso QuantityBox.SelectionLength = 0 AndAlso QuantityBox.SelectionStart > dotposition Then
                        e.Handled = True
                    End If
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtreqqty_TextChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        ' Val reads the leading number, so empty text gives 0 and disables the button.
        If Val(QuantityBox.Text) > 0 Then
            SetExpiryButton.Enabled = True
        Else
            SetExpiryButton.Enabled = False
        End If
    End Sub

    Private Sub dtpprinteddate_KeyDown(sender As Object, e As KeyEventArgs) Handles PrintedDatePicker.KeyDown
        ' Swallows Home, End, Up and Down so these keys cannot change the picker's date.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.[End] OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
