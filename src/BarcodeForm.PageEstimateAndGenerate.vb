' Estimates how many label slots and sheets the current barcode list needs, and sends the generate
' command to a printing routine. UpdateLabelEstimate adds the skipped start positions to the
' summed Qty of BarcodeTable, rounds up to whole sheets for the chosen template, and stores the
' result in pageCount. OnFromTextChanged reruns the estimate whenever the table has rows.
' OnGenerateClick runs its gates, clamps the start position to at least 1, then picks
' GenerateBarcodes, GenerateBarcodes2 or GenerateBarcodes3 from DashboardForm settings.
Partial Public Class BarcodeForm
    Inherits Form

    ''' <summary>
    ''' Set only by UpdateLabelEstimate, which never leaves it below 1.
    ''' </summary>
    Private pageCount As Integer

    Private Sub UpdateLabelEstimate()
        Dim skippedLabels As Integer = 0
        Dim totalLabels As Integer = 0
        Dim labelsPerPage As Integer = 0
        Select Case TemplateTypeCombo.SelectedItem.ToString()
            Case "65 Labels (38 x 21 mm)"
                labelsPerPage = 65
            Case "48 Labels (48 x 24 mm)"
                labelsPerPage = 48
            Case "24 Labels (64 x 34 mm)"
                labelsPerPage = 24
            Case "12 Labels (100 x 44 mm)"
                labelsPerPage = 12
        End Select
        ' FromTextBox holds the 1-based sheet position of the first label, so earlier positions
        ' count as used slots; a non-numeric entry gives Val 0, which is clamped to 0.
        skippedLabels = Val(FromTextBox.Text) - 1
        If skippedLabels < 0 Then
            skippedLabels = 0
        End If
        If BarcodeTable.Rows.Count > 0 Then
            ' Compute returns DBNull when no Qty value is present, which is replaced with 0.
            totalLabels = Convert.ToInt32(CDec(IIf(IsDBNull(BarcodeTable.Compute("SUM(Qty)", "")), "0", BarcodeTable.Compute("SUM(Qty)", ""))))
        End If
        Dim requiredSlots As Integer = skippedLabels + totalLabels
        Dim pagesText As String = requiredSlots / labelsPerPage
        ' For example, 10 skipped plus 60 labels on a 65-label sheet gives 70/65 ≈ 1.08, truncated
        ' to 1. That differs from the quotient, so pageCount becomes 2. Exactly 130/65 stays at 2.
        pagesText = Fix(requiredSlots / labelsPerPage).ToString()
        If Val(requiredSlots / labelsPerPage) = CInt(pagesText) Then
            pageCount = Val(pagesText)
        Else
            pageCount = Val(pagesText) + 1
        End If
        ' An empty list still reports one page.
        If pageCount = 0 Then
            pageCount = 1
        End If
        If My.Forms.DashboardForm.UseZplBarcode Then
            TotalLabel.Text = "You need " + totalLabels.ToString + " label(s) for completing this task"
        Else
            TotalLabel.Text = "You need " + pageCount.ToString + " page(s) for printing " + totalLabels.ToString + " label(s)"
        End If
        If totalLabels > 0 Then
            MainPanel.Visible = True
        Else
            MainPanel.Visible = False
        End If
    End Sub

    Private Sub OnFromTextChanged(sender As Object, e As EventArgs) Handles FromTextBox.TextChanged
        If BarcodeTable.Rows.Count > 0 Then
            UpdateLabelEstimate()
        End If
    End Sub

    Private Sub OnGenerateClick(sender As Object, e As EventArgs) Handles GenerateButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not UserRights.IsAllowed("generate_barcode", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ProductsGrid.RowCount <= 0 Then
            ProductComboBox.Focus()
            Dim result As DialogResult = MessageBox.Show("Please add atleast one item in product list!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A start position below 1 or a non-numeric one is reset to "1" before generation.
        If Val(FromTextBox.Text) < 1 Then
            FromTextBox.Text = "1"
        End If
        If Not My.Forms.DashboardForm.UseZplBarcode Then
            GenerateBarcodes()
            Exit Sub
        End If
        Dim printerType As String = My.Forms.DashboardForm._printerModel
        Select Case printerType
            Case "Zebra"
                GenerateBarcodes2()
            Case "TSC"
                GenerateBarcodes3()
            ' Any unlisted printer model uses the same routine as "Zebra".
            Case Else
                GenerateBarcodes2()
        End Select
    End Sub

End Class
