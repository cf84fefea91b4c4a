' Collects credentials for one of three payment gateways, builds them into a JSON request body and
' posts it on a background worker. The save click checks the subscription level, internet access
' and user confirmation, then writes the trimmed fields into the shared StringBuilder and starts
' the worker. The worker posts that text with a Basic Authorization header built from
' _apiCredentials and stores the reply in restxt and any failure in reserror. The completion
' handler reads those two fields on the UI thread and closes the form with DialogResult OK only
' when the reply contains the expected marker.
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json

Public Class PaymentGatewayForm

    ''' <summary>
    ''' The form reads these Friend fields but never writes them: the store id goes into the JSON
    ''' body and the credentials into the Authorization header.
    ''' </summary>
    Friend _storeId As String = String.Empty
    Friend _apiCredentials As String = String.Empty
    ''' <summary>
    ''' Holds the request body, filled by the save click and read by the worker.
    ''' </summary>
    Dim sb As New StringBuilder
    ''' <summary>
    ''' Zero means locked: the lock image shows and saving is refused.
    ''' </summary>
    Friend _subscriptionLevel As Integer = 0
    ''' <summary>
    ''' Written by DoWork on the worker thread and read by RunWorkerCompleted once the worker
    ''' finishes.
    ''' </summary>
    Private restxt As String = String.Empty
    Private reserror As Boolean = False

    ''' <summary>
    ''' Escape moves focus to the store name box on OnlineStoreForm when this form has an owner,
    ''' then closes; Handled stops further handling of the key.
    ''' </summary>
    Private Sub KeyDown_esc(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            'escape functionality
            If Me.Owner IsNot Nothing Then
                My.Forms.OnlineStoreForm.StoreNameTextBox.Focus()
            End If
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub LoadConfig(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Setting index 0 raises SelectedIndexChanged, so the first gateway's panel is laid out as
        ' soon as the form loads.
        GatewayComboBox.SelectedIndex = 0

        ' Any nonzero level, for example 2, hides the lock image.
        If _subscriptionLevel <> 0 Then
            LockImage.Visible = False
        Else
            LockImage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each case shows one panel at the same spot (12, 54) and hides the others; the height is 258
    ''' for the two-field panel and 306 for the three-field ones. An item matching no case leaves
    ''' the layout unchanged.
    ''' </summary>
    Private Sub Cmbgateway_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GatewayComboBox.SelectedIndexChanged
        Select Case GatewayComboBox.SelectedItem
            Case "RazorPay"
                RazorPayPanel.Visible = True
                RazorPayPanel.Location = New Point(12, 54)
                PaytmPanel.Visible = False
                PhonePePanel.Visible = False

                Me.Height = 258

            Case "PhonePe"
                RazorPayPanel.Visible = False
                PaytmPanel.Visible = False
                PhonePePanel.Visible = True
                PhonePePanel.Location = New Point(12, 54)

                Me.Height = 306

            Case "Paytm"
                RazorPayPanel.Visible = False
                PaytmPanel.Visible = True
                PaytmPanel.Location = New Point(12, 54)
                PhonePePanel.Visible = False

                Me.Height = 306

        End Select
    End Sub

    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LiveSyncButton.Click

        ' The guards run in order (subscription, internet, confirmation), and each one exits
        ' before sb or the worker is touched.
        If _subscriptionLevel = 0 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim resmsg = MessageBox.Show("Are you sure to sync payment gateway api?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resmsg = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim gateway1TO As String = String.Empty
        Dim gateway1KS As String = String.Empty
        Dim CURRENCY As String = String.Empty
        Dim PAYTM_MERCHANT_KEY As String = String.Empty
        Dim PAYTM_MERCHANT_ID As String = String.Empty
        Dim PAYTM_WEBSITE_NAME As String = String.Empty
        Dim PHONEPE_MERCHANT_KEY As String = String.Empty
        Dim PHONEPE_MERCHANT_ID As String = String.Empty
        Dim PHONEPE_SALT_INDEX As String = String.Empty

        ' Each field is trimmed before the empty check, so "   " becomes empty and is rejected;
        ' the variables of the gateways not chosen stay empty.
        Select Case GatewayComboBox.SelectedItem
            Case "RazorPay"
                gateway1TO = Trim(RazorKeyIdBox.Text)
                gateway1KS = Trim(RazorKeySecretBox.Text)
                ' The currency is fixed and not taken from the form.
                CURRENCY = "INR"
                If gateway1TO = String.Empty OrElse gateway1KS = String.Empty Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Case "PhonePe"
                PHONEPE_MERCHANT_KEY = Trim(PhonePeMerchantIdBox.Text)
                PHONEPE_MERCHANT_ID = Trim(PhonePeSaltKeyBox.Text)
                PHONEPE_SALT_INDEX = Trim(PhonePeSaltIndexBox.Text)
                If PHONEPE_MERCHANT_KEY = String.Empty OrElse PHONEPE_MERCHANT_ID = String.Empty OrElse PHONEPE_SALT_INDEX = String.Empty Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Case "Paytm"
                PAYTM_MERCHANT_KEY = Trim(PaytmMerchantIdBox.Text)
                PAYTM_MERCHANT_ID = Trim(PaytmApiKeyBox.Text)
                PAYTM_WEBSITE_NAME = Trim(PaytmWebsiteBox.Text)
                If PAYTM_MERCHANT_KEY = String.Empty OrElse PAYTM_MERCHANT_ID = String.Empty OrElse PAYTM_WEBSITE_NAME = String.Empty Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
        End Select

        ' Clearing first stops a second save from appending another JSON object after the first.
        sb.Clear()
        ' The JsonTextWriter writes into sb through the StringWriter, so the text stays in sb
        ' after the Using block disposes the writer.
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            writer.Formatting = Formatting.Indented

            writer.WriteStartObject()
            writer.WritePropertyName("AppName")
            writer.WriteValue("ZalvoVia" & AppInfo.Edition)
            writer.WritePropertyName("Key")
            writer.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            writer.WritePropertyName("StoreId")
            writer.WriteValue(_storeId)
            writer.WritePropertyName("tran_type")
            writer.WriteValue("payment.gateway.upload")

            ' All nine gateway properties are written every time, and the unselected gateways go
            ' as empty strings, so the body always has the same shape.
            writer.WritePropertyName("RazorKeyId")
            writer.WriteValue(gateway1TO)
            writer.WritePropertyName("RazorSecretKey")
            writer.WriteValue(gateway1KS)
            writer.WritePropertyName("RazorCurrency")
            writer.WriteValue(CURRENCY)

            writer.WritePropertyName("PaytmMerchantId")
            writer.WriteValue(PAYTM_MERCHANT_KEY)
            writer.WritePropertyName("PaytmApiKey")
            writer.WriteValue(PAYTM_MERCHANT_ID)
            writer.WritePropertyName("PaytmWebsite")
            writer.WriteValue(PAYTM_WEBSITE_NAME)

            writer.WritePropertyName("PhonepeMerchantId")
            writer.WriteValue(PHONEPE_MERCHANT_KEY)
            writer.WritePropertyName("PhonepeSaltKey")
            writer.WriteValue(PHONEPE_MERCHANT_ID)
            writer.WritePropertyName("PhonepeSaltIndex")
            writer.WriteValue(PHONEPE_SALT_INDEX)
            writer.WriteEndObject()
        End Using

        ' If an upload is still running, the body has been rebuilt but no second request starts;
        ' showing SyncPanel hides the button group through VisibleChanged.
        If Not SyncWorker.IsBusy Then
            SyncPanel.Visible = True
            SyncWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorkerUpload_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SyncWorker.DoWork
        ' Reset at the start so an earlier failure does not carry over into this run.
        reserror = False
        Try
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(SignatureVerifier.FormatCode(10544796UI))
            request.Method = "post"
            ' The header is "Basic " followed by the Base64 of the credential string's UTF-8
            ' bytes; "ab" would give "Basic YWI=".
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_apiCredentials))
            request.ContentType = "application/json"
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(sb.ToString())
            ' The length is counted in bytes, not characters, so non-ASCII text in any field adds
            ' more than one byte per character.
            request.ContentLength = byteArray.Length
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using
            Using response As System.Net.WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream())
                    restxt = reader.ReadToEnd()
                End Using
            End Using
        Catch ex As System.Net.WebException
            ' Closing the error response releases its connection. Every failure only sets
            ' reserror, and the message is shown later by the completion handler.
            If ex.Response IsNot Nothing Then
                ex.Response.Close()
            End If
            reserror = True
        Catch ex As Exception
            reserror = True
        End Try
    End Sub

    Private Sub BackgroundWorkerUpload_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncWorker.RunWorkerCompleted
        ' Hiding the panel shows the button group again before any result is reported.
        SyncPanel.Visible = False
        If reserror = True Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Success depends only on the reply containing this marker text. Any other reply shows the
        ' generic error and leaves the form open for another try.
        If restxt.Contains(SignatureVerifier.FormatCode(10361106UI)) Then
            MessageBox.Show("Payment Gateway Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Setting DialogResult to OK lets a ShowDialog caller tell that the save worked.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The button group is hidden exactly while SyncPanel is visible, so the user cannot start a
    ''' save from it during an upload.
    ''' </summary>
    Private Sub PanelSync_VisibleChanged(sender As Object, e As EventArgs) Handles SyncPanel.VisibleChanged
        If SyncPanel.Visible = True Then
            SyncGroupBox.Visible = False
        Else
            SyncGroupBox.Visible = True
        End If
    End Sub

    Private Sub Frmstorepaymentapi_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub

End Class
