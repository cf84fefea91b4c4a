' Shows one OnlineOrders row as an editable text for the order in OrderId, picking the shipping,
' delivery or cancellation column by Status. The caller sets Status and OrderId before showing the
' form, since Load reads them at once. Save hands the trimmed text back in UpdatedDetails with
' DialogResult OK; the form itself writes nothing to the database.
Imports System.Data.SqlServerCe

Public Class OrderStatusDetailsForm
    Dim dbpath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form; showdetails opens and then closes it, so it must be closed before
    ''' each call.
    ''' </summary>
    Dim con As SqlCeConnection = New SqlCeConnection(dbpath)
    Friend Status As String = String.Empty
    Friend OrderId As String = String.Empty
    Friend UpdatedDetails As String = String.Empty
    Private Sub OrderStatusDetailsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        'set window icon 
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        showdetails()
    End Sub

    Private Sub showdetails()
        'open database connection 
        con.Open()
        Dim qstring As String = "Select * from OnlineOrders where OrderId = @OrderId"
        'define the sql command with connection 
        Dim dbcommand As SqlCeCommand = New SqlCeCommand(qstring, con)
        dbcommand.Parameters.AddWithValue("OrderId", OrderId)
        'using data reader for reading data from database 
        Dim dr As SqlCeDataReader = dbcommand.ExecuteReader()
        'check whether there is a row in dr 
        If (dr.Read = True) Then
            ' A Status outside these three cases leaves the title, group box and text box as
            ' designed, and a NULL column leaves the text box as it was.
            Select Case Status
                Case "SHIPPING"
                    Me.Text = "Shipping Details - " & OrderId
                    DetailsGroupBox.Text = "Details"
                    If dr("ShippingDetails") IsNot DBNull.Value Then
                        DetailsTextBox.Text = dr("ShippingDetails").ToString
                    End If
                Case "DELIVER"
                    Me.Text = "Delivery Details - " & OrderId
                    DetailsGroupBox.Text = "Details"
                    If dr("DeliveryDetails") IsNot DBNull.Value Then
                        DetailsTextBox.Text = dr("DeliveryDetails").ToString
                    End If
                Case "CANCEL"
                    Me.Text = "Cancellation Reason - " & OrderId
                    DetailsGroupBox.Text = "Reason"
                    If dr("CancelReason") IsNot DBNull.Value Then
                        DetailsTextBox.Text = dr("CancelReason").ToString
                    End If
            End Select
        Else
            ' With no matching row the form closes during Load without setting DialogResult to OK.
            Me.Close()
        End If
        dr.Close()
        con.Close()
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If UserRights.IsAllowed("online_store_order", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The prompt appears only when the dashboard's ConfirmActions is True.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' Trim drops leading and trailing spaces, so all-blank text comes back as an empty string.
        UpdatedDetails = Trim(DetailsTextBox.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub OrderStatusDetailsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Close window when escape pressed
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S goes through the button, so the same rights check and prompt apply.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
End Class
