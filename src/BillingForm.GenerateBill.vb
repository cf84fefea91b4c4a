' Validates the current bill and opens the payment dialog for it. The click handler does nothing
' while any of five lookup forms is visible, and it rejects an empty item list or a non-positive
' amount. When Gstin or CouponCode is filled, it checks the client register through the shared
' _connection, closing the connection before every exit. It then resolves a client id, hands the
' amount and id to a new PaymentForm2, clears that form's saved payment fields when CurrentKey is
' set, and shows it modally.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm
    Inherits System.Windows.Forms.Form

    Private Sub GenerateBillClick(sender As Object, e As EventArgs) Handles GenerateBillButton.Click
        If My.Forms.SelectCustomerForm.Visible = False AndAlso My.Forms.ItemSearchForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso My.Forms.SupplierSearchForm.Visible = False Then
            If BillItems.Rows.Count = 0 Then
                System.Windows.Forms.MessageBox.Show("Add atleast one item in the bill/invoice", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf BillAmount <= 0 Then
                System.Windows.Forms.MessageBox.Show("Bill amount must be greater than zero", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' If both values are empty the bill has no customer: the register lookup is
                ' skipped and clientId stays empty.
                If Gstin = "" And CouponCode = "" Then
                    HasCustomer = False
                Else

                    HasCustomer = True

                    ' CouponCode is rewritten in title case, so the FullName match and the later
                    ' GetClientId call both use that form.
                    CouponCode = AppUtilities.ToTitleCase(CouponCode)
                    _connection.Open()
                    Dim query As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
                    Dim command As New Data.SqlServerCe.SqlCeCommand(query, _connection)
                    command.Parameters.AddWithValue("MobileNo", Gstin)
                    command.Parameters.AddWithValue("FullName", CouponCode)
                    Dim reader As Data.SqlServerCe.SqlCeDataReader = command.ExecuteReader


                    ' When no row matches both values, a second query on MobileNo alone separates
                    ' a number that belongs to another name from a missing account. Both cases
                    ' stop the bill.
                    If reader.Read = False Then

                        reader.Close()
                        query = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                        Dim mobileCommand As New Data.SqlServerCe.SqlCeCommand(query, _connection)
                        mobileCommand.Parameters.AddWithValue("MobileNo", Gstin)
                        reader = mobileCommand.ExecuteReader
                        If reader.Read = True Then
                            reader.Close()
                            ' _connection is a shared field that the next click opens again, and
                            ' opening an already open connection fails, so it is closed before
                            ' each return.
                            _connection.Close()
                            System.Windows.Forms.MessageBox.Show("Contact number already associated with other customer account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return
                        End If

                        reader.Close()
                        _connection.Close()
                        System.Windows.Forms.MessageBox.Show("Create customer account before generating bill/invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    Else
                        reader.Close()
                    End If

                    _connection.Close()
                End If

                Dim clientId As String = String.Empty
                If Gstin <> "" Or CouponCode <> "" Then
                    ' A customer is looked up a second time to get the id, and an empty result is
                    ' treated as no account.
                    clientId = GetClientId(CouponCode, Gstin)
                    If clientId = String.Empty Then
                        System.Windows.Forms.MessageBox.Show("Create customer account before generating bill/invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

                Dim paymentForm As New PaymentForm2
                paymentForm._billAmount = BillAmount
                paymentForm._isDarkMode = _isBillSettled
                ' When CurrentKey is non-empty it becomes the saved invoice id, and the earlier
                ' payment, redemption and client values are reset to empty or Nothing.
                If CurrentKey <> String.Empty Then
                    paymentForm._savedInvoiceId = CurrentKey
                    paymentForm._savedRedeemedValue = Nothing
                    paymentForm._txnId2 = String.Empty
                    paymentForm._cashAmount2 = Nothing
                    paymentForm._paymentMode2 = String.Empty
                    paymentForm._txnId1 = String.Empty
                    paymentForm._cashAmount1 = Nothing
                    paymentForm._paymentMode1 = String.Empty
                    paymentForm._savedRedeemPoints = String.Empty
                    paymentForm._savedClientId = String.Empty
                    paymentForm._savedRedeemPoints = String.Empty
                    paymentForm._redeemPointRate = String.Empty
                End If
                paymentForm._clientId = clientId
                ' ShowDialog blocks until the payment form closes, and focus then goes back to the
                ' item search box.
                paymentForm.ShowDialog(Me)
                Me.ItemSearchBox.Focus()
            End If
        End If
    End Sub

End Class
