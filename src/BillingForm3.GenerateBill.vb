' Handles the Generate button on the billing form. It first checks that none of five other forms
' is open and that the bill has items and a positive amount. When a mobile number or name is
' typed, it then resolves or registers that customer in ClientRegister through the shared
' _connection. The resolved client id, the bill amount, the dark-mode flag and, when _customerCode
' is set, a saved invoice id are passed to a modal PaymentForm2. The connection is closed before
' LookupClientByMobile or SaveCustomer is called, so those helpers always start with it closed.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' Each of the five visibility checks wraps the whole body, so if any of those forms is
    ''' showing, the click does nothing and shows no message.
    ''' </summary>
    Private Sub GenerateBillClick(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateButton.Click

        If Not (My.Forms.TableStatusForm.Visible) Then

            If Not (My.Forms.KotHistoryForm.Visible) Then

                If Not (My.Forms.ReservationSearchForm.Visible) Then

                    If Not (My.Forms.ClosureReportForm.Visible) Then

                        If Not (My.Forms.SaleHistoryForm.Visible) Then

                            ' An empty item table stops the bill here, before any database access.
                            If _orderItems.Rows.Count = 0 Then

                                MessageBox.Show("Add atleast one item in the bill/invoice", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                Return

                            Else

                                If BillAmount <= 0 Then

                                    MessageBox.Show("Bill amount must be greater than zero", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                    Return

                                Else

                                    Dim clientId As String

                                    ' Only when both fields are blank is the bill treated as
                                    ' having no customer: no lookup is made, and clientId stays
                                    ' empty for the payment form.
                                    If Trim(MobileTextBox.Text) = "" And Trim(ClientComboBox.Text) = "" Then

                                        IsNewCustomer = False

                                    Else

                                        ' IsNewCustomer is set True whenever either field has
                                        ' text, even when the exact match below finds an existing
                                        ' customer.
                                        IsNewCustomer = True

                                        ' The name is title-cased in the box itself, so the
                                        ' queries below and FindClientId all see the cased text.
                                        ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

                                        _connection.Open()

                                        Dim query As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
                                        Dim command As New SqlCeCommand(query, _connection)
                                        command.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                                        command.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
                                        Dim reader As SqlCeDataReader = command.ExecuteReader

                                        ' An exact match on mobile and name needs no further work;
                                        ' the reader and connection are then closed at the end of
                                        ' this block.
                                        If reader.Read Then

                                        Else

                                            reader.Close()

                                            ' With no exact match, the mobile is checked on its
                                            ' own. With a blank name, a hit is the existing
                                            ' customer; otherwise it means the number belongs to a
                                            ' customer with a different name.
                                            query = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                                            Dim mobileCommand As New SqlCeCommand(query, _connection)
                                            mobileCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                                            reader = mobileCommand.ExecuteReader
                                            Dim mobileFound As Boolean = reader.Read

                                            ' Example: the name is blank and the typed mobile is
                                            ' on a non-deleted row. The exact query finds nothing
                                            ' unless that row's name is also blank, the mobile
                                            ' query hits, and the lookup fills the name box before
                                            ' FindClientId runs.
                                            If mobileFound And Trim(ClientComboBox.Text) = "" Then

                                                ' The name of the customer holding the number is filled in.
                                                reader.Close()
                                                _connection.Close()
                                                LookupClientByMobile(MobileTextBox, EventArgs.Empty)

                                            ElseIf mobileFound Then

                                                reader.Close()
                                                _connection.Close()

                                                ClientComboBox.Focus()

                                                MessageBox.Show("Mobile number already associated with other customer account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                                Return

                                            Else

                                                reader.Close()
                                                _connection.Close()

                                                ' Neither the pair nor the mobile exists, so a new
                                                ' customer is registered before the id lookup below.
                                                SaveCustomer("NAME")

                                            End If

                                        End If

                                        ' These closes serve the exact-match path; on the other
                                        ' paths the reader and connection were already closed
                                        ' above.
                                        reader.Close()
                                        _connection.Close()

                                    End If

                                    clientId = String.Empty

                                    If Trim(MobileTextBox.Text) <> "" Or Trim(ClientComboBox.Text) <> "" Then

                                        ' An empty id means no account could be resolved from the
                                        ' trimmed name and mobile, which stops the bill even after
                                        ' a save attempt.
                                        clientId = FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text))

                                        If clientId = String.Empty Then

                                            MessageBox.Show("Create customer account before generating bill/invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                            Return

                                        End If

                                    End If

                                    Dim paymentForm As New PaymentForm2

                                    paymentForm._billAmount = BillAmount

                                    paymentForm._isDarkMode = _darkMode

                                    ' With a _customerCode present, the saved invoice id is passed
                                    ' and the payment, redemption and client fields are set to
                                    ' empty or Nothing, so the dialog starts without earlier
                                    ' payment values.
                                    If _customerCode <> String.Empty Then

                                        paymentForm._savedInvoiceId = _customerCode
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
                                    ' ShowDialog blocks until the payment dialog closes, and only
                                    ' then does focus return to the item search box.
                                    paymentForm.ShowDialog(Me)

                                    ItemSearchBox.Focus()

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End If

    End Sub

End Class
