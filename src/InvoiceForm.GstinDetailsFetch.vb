' Checks a customer GSTIN when the user leaves its text box, then looks up its registration
' details on a BackgroundWorker and fills billing fields from the result. The Leave handler
' validates and uppercases the entry, sets the state, stores the GSTIN in GstinToFetch and starts
' the worker. DoWork fills the shared GstinResponse array. The completion handler clears the
' client fields, hides the busy image and, on a "VALID" response the user accepts, copies the
' fetched values into the form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.OleDb
Imports System.Environment
Imports DevExpress.XtraCharts
Imports System.Management
Imports System.ComponentModel

Partial Public Class InvoiceForm
    Inherits Form

    Private Sub ValidateGstinAndFetch(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave
        ' No lookup runs in admin mode, for a blank entry, or once GstVerifiedImage is showing.
        If AccessControl.IsAdminMode Then Exit Sub
        If Trim(ClientGstinTextBox.Text) = "" Then Exit Sub
        If GstVerifiedImage.Visible = True Then Exit Sub
        ' The lookup and the state below work on the uppercased text.
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper
        If Trim(ClientGstinTextBox.Text) <> "" AndAlso AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) = False Then
            ' Yes continues with the lookup despite the bad format; No returns focus and stops.
            If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ClientGstinTextBox.Focus()
                Exit Sub
            End If
        End If

        ' The state comes from the GSTIN, and the current combo text is kept as the fallback.
        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)

        ' Resetting to one "INVALID" entry keeps a "VALID" result from an earlier lookup from
        ' being applied again.
        ReDim GstinResponse(0)
        GstinResponse(0) = "INVALID"

        If GstVerifiedImage.Visible = False Then
            ' Only one lookup runs at a time; a second request is refused with a message.
            If GstinWorker.IsBusy <> True Then
                ' The GSTIN is copied to a field so DoWork need not read the control from the
                ' worker thread.
                GstinToFetch = Trim(ClientGstinTextBox.Text)
                GstDataImageBox.Visible = True
                GstinWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub FetchGstinDetails(sender As Object, e As DoWorkEventArgs) Handles GstinWorker.DoWork
        ' Replaces the whole array that the completion handler reads.
        GstinResponse = GstinLookup.LookupGstin(GstinToFetch)
    End Sub

    Private Sub ApplyFetchedGstin(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles GstinWorker.RunWorkerCompleted

        ' Cleared first, so a failed, invalid or declined lookup leaves these fields empty.
        ClientName = String.Empty
        ClientAddress = String.Empty
        ClientState = String.Empty
        ClientPincode = String.Empty
        ClientStateCode = String.Empty
        ClientLegalName = String.Empty
        GstDataImageBox.Visible = False
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Slots used: 1 legal name, 2 name, 3 address, 4 state, 5 pincode, 6 state code.
        If GstinResponse(0) = "VALID" Then
            GstVerifiedImage.Visible = True
            ' Any answer other than No applies the data.
            If MessageBox.Show("Do you want to update billing details with fetched GSTIN data?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then

                ClientName = GstinResponse(2)
                ClientAddress = GstinResponse(3) + AppUtilities.ToTitleCase(GstinResponse(4).ToLower) + " " + GstinResponse(5)
                AddressTextBox.Text = ClientAddress

                ClientState = AppUtilities.ToTitleCase(GstinResponse(4).ToLower)
                ClientPincode = GstinResponse(5)
                ClientStateCode = AppUtilities.ToTitleCase(GstinResponse(6).ToLower)
                ClientLegalName = GstinResponse(1)
                GstVerifiedImage.Visible = True

                Select Case BillToComboBox.SelectedItem
                    Case "Cash A/c"
                        ClientBox.Text = ClientName
                    Case "Customer A/c"
                        ' An existing customer is never overwritten; only an empty combo is
                        ' filled.
                        If ClientCombo.Text = "" Then
                            ClientCombo.Text = ClientName
                        End If
                End Select

            End If
        End If
    End Sub

    Private Sub OnFormPaint(sender As Object, e As PaintEventArgs)
        ' Passes the form, sender and paint arguments to NumericTypes.Execute along with a fixed
        ' number.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OnFormLoad2(sender As Object, e As EventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

End Class
