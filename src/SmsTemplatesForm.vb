' Shows the short or long SMS template for one event type, previews it with sample values and
' saves the chosen style. The caller sets EventType and TemplateStyle before the form loads. Load
' picks the title and combo index, and a changed index raises SelectedIndexChanged, which fills
' the template label and calls DisplayPreview. Saving updates the CommConfig row for SMS and this
' event inside a transaction, then copies the chosen item back to TemplateStyle and returns OK.
Imports System.Data.SqlServerCe

Public Class SmsTemplatesForm
    Dim conStr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection serves the form; the save handler opens it on each click and closes it on
    ''' every exit path after opening.
    ''' </summary>
    Dim connection As New SqlCeConnection(conStr)

    ''' <summary>
    ''' Only "invoice.generated", "invoice.due" and "customer.ledgerbalance" are handled; any other
    ''' value closes the form during Load.
    ''' </summary>
    Friend EventType As String = String.Empty

    ''' <summary>
    ''' "Short Style" maps to combo index 0 and "Long Style" to index 1; any other value leaves the
    ''' index as designed, so no template is loaded.
    ''' </summary>
    Friend TemplateStyle As String = String.Empty

    Private Sub frmsmstemplate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case EventType

            Case "invoice.generated"

                Me.Text = "SMS Templates - Send Invoice Details"

                If TemplateStyle = "Short Style" Then
                    TemplateTypeComboBox.SelectedIndex = 0
                End If

                If TemplateStyle = "Long Style" Then
                    TemplateTypeComboBox.SelectedIndex = 1
                End If

            Case "invoice.due"

                Me.Text = "SMS Templates - Send Invoice Due"

                If TemplateStyle = "Short Style" Then
                    TemplateTypeComboBox.SelectedIndex = 0
                End If

                If TemplateStyle = "Long Style" Then
                    TemplateTypeComboBox.SelectedIndex = 1
                End If

            Case "customer.ledgerbalance"

                Me.Text = "SMS Templates - Send Customer Balance"

                If TemplateStyle = "Short Style" Then
                    TemplateTypeComboBox.SelectedIndex = 0
                End If

                If TemplateStyle = "Long Style" Then
                    TemplateTypeComboBox.SelectedIndex = 1
                End If


            Case Else
                ' An unknown event type closes the form before the user sees it.
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Index 0 picks the short template and 1 the long one; any other index leaves the label as it
    ''' was, though the preview is still refreshed.
    ''' </summary>
    Private Sub cmbtemptype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateTypeComboBox.SelectedIndexChanged

        Select Case EventType

            Case "invoice.generated"

                If TemplateTypeComboBox.SelectedIndex = 0 Then
                    TemplateTextLabel.Text = SmsService.InvoiceGeneratedTemplate
                End If

                If TemplateTypeComboBox.SelectedIndex = 1 Then
                    TemplateTextLabel.Text = SmsService.InvoiceGeneratedLongTemplate
                End If

                Call DisplayPreview()

            Case "invoice.due"

                If TemplateTypeComboBox.SelectedIndex = 0 Then
                    TemplateTextLabel.Text = SmsService.InvoiceDueTemplate
                End If

                If TemplateTypeComboBox.SelectedIndex = 1 Then
                    TemplateTextLabel.Text = SmsService.InvoiceDueLongTemplate
                End If

                Call DisplayPreview()

            Case "customer.ledgerbalance"

                If TemplateTypeComboBox.SelectedIndex = 0 Then
                    TemplateTextLabel.Text = SmsService.LedgerBalanceTemplate
                End If

                If TemplateTypeComboBox.SelectedIndex = 1 Then
                    TemplateTextLabel.Text = SmsService.LedgerBalanceLongTemplate
                End If

                Call DisplayPreview()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Placeholders are swapped in a fixed order for sample values, and tokens not listed stay
    ''' literal, e.g. "{InvoiceNumber} due {InvoiceAmount}" becomes "INV-543 due Rs.500.00". The
    ''' label keeps the raw template.
    ''' </summary>
    Private Sub DisplayPreview()

        Dim raw As String = TemplateTextLabel.Text

        Dim withBalance As String = raw.Replace("{LedgerBalance}", "Rs.500.00")
        Dim withOutstanding As String = withBalance.Replace("{InvoiceOutstanding}", "Rs.500.00")
        Dim withAmount As String = withOutstanding.Replace("{InvoiceAmount}", "Rs.500.00")
        Dim withNumber As String = withAmount.Replace("{InvoiceNumber}", "INV-543")
        Dim preview As String = withNumber.Replace("{CompanyName}", "ABC Private Limited")

        PreviewLabel.Text = preview

    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' The format string has no placeholders, so the message shows unchanged; only No aborts
        ' the save.
        Dim mbret = MessageBox.Show(String.Format("Are you sure to update template?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If mbret = DialogResult.No Then
            Exit Sub
        End If

        connection.Open()

        ' The update runs in a transaction so a failed execute can be rolled back before the
        ' connection closes.
        Dim transaction = connection.BeginTransaction()
        Dim sqlstring As String = "Update CommConfig SET " &
                                  "TemplateType = @TemplateType" &
                                  " where ChannelType = 'SMS' and EventType = @EventType"

        Using sqlcmd As New SqlCeCommand() With {.Transaction = transaction, .Connection = connection, .CommandType = CommandType.Text, .CommandText = sqlstring}

            With sqlcmd

                ' The combo's selected item text is what gets stored as TemplateType, so item text
                ' must match what the rest of the program reads.
                .Parameters.AddWithValue("@TemplateType", TemplateTypeComboBox.SelectedItem)
                .Parameters.AddWithValue("@EventType", EventType)

            End With

            Try
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' If the rollback itself fails, the connection is still closed and the same
                    ' error is shown before leaving.
                    transaction.Rollback()
                Catch rollbackEx As Exception
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End Using

        Try
            ' CommitMode.Immediate makes SQL Server CE flush the change to the database file at
            ' commit time rather than later.
            transaction.Commit(CommitMode.Immediate)
        Catch ex As Exception
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If connection.State = ConnectionState.Open Then
            connection.Close()
        End If

        ' TemplateStyle changes only after a successful commit, so the caller reads the value that
        ' was actually saved.
        TemplateStyle = CType(TemplateTypeComboBox.SelectedItem, String)

        ' Setting DialogResult closes a modal form and hands OK back to ShowDialog.
        Me.DialogResult = DialogResult.OK

    End Sub

End Class
