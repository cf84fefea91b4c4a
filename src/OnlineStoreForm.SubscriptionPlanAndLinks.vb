' Synchronises the store's subscription plan with a remote service, turns the returned plan code
' and item limit into an item limit saved in the local SQL Server Compact database, and wires the
' form's buttons and links to web pages and settings dialogs. SyncSubscriptionPlan sets _storeId,
' _hasPaidPlan, _hasPremiumPlan and PageSize. RotateBannerAd reads those plan flags to choose a
' promotional banner, and the settings link handlers pass _storeId on to each dialog.
' ToggleOrderAcceptance asks the server for the opposite of the current _acceptingOrders state and
' changes that flag only from the server's reply. Closing the form is blocked while a sync runs,
' or when the user declines to discard pending changes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblorderpending As System.Windows.Forms.Label
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList

    ''' <summary>
    ''' Posts AppName, Key and StoreId as JSON and expects a reply made of a success marker followed
    ''' by a JSON array of plan rows. If the request throws or the marker is absent, the method
    ''' returns quietly, and PageSize and the plan flags keep their earlier values.
    ''' </summary>
    Private Sub SyncSubscriptionPlan()
        Dim postdata As New System.Text.StringBuilder()

        ' The writer fills postdata through a StringWriter, and the Using block closes it before
        ' postdata.ToString() is read below, so the body is complete when it is sent.
        Using JsonObj As JsonWriter = New JsonTextWriter(New StringWriter(postdata))
            JsonObj.Formatting = Formatting.Indented
            JsonObj.WriteStartObject()
            JsonObj.WritePropertyName("AppName")
            JsonObj.WriteValue("BillSoft" & AppInfo.Edition)
            JsonObj.WritePropertyName("Key")
            JsonObj.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            JsonObj.WritePropertyName("StoreId")
            JsonObj.WriteValue(StoreId)
            JsonObj.WriteEndObject()
        End Using

        Dim result As String = String.Empty
        Try
            Dim request As WebRequest = WebRequest.Create("https://store-api.example/api/v12/storeplandownsync.ashx")
            request.Method = "post"
            ' Basic authentication header: the UTF-8 bytes of ApiCredentials, Base64-encoded.
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
            If True Then
                request.ContentType = "application/json"
                Dim postArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata.ToString())
                ' ContentLength must be the UTF-8 byte count, not the character count, because any
                ' non-ASCII character in the body takes more than one byte.
                request.ContentLength = postArray.Length
                Dim postStream As Stream = request.GetRequestStream()
                postStream.Write(postArray, 0, postArray.Length)
                postStream.Close()
                ' The Using block disposes the response even if reading the stream throws.
                Using response As WebResponse = request.GetResponse()
                    postStream = response.GetResponseStream()
                    Dim reader As StreamReader = New StreamReader(postStream)
                    result = reader.ReadToEnd
                    reader.Close()
                    postStream.Close()
                    response.Close()
                End Using

                ' _isLoaded is set as soon as any reply has been read, before the marker is
                ' checked, so a reply without the marker still leaves it True.
                _isLoaded = True

                If Not result.Contains("##WELTAZO SYNC SUCCESS##") Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Network, HTTP and timeout errors are swallowed with no message, so the form keeps
            ' whatever plan state it already had.
            Exit Sub
        End Try

        ' With the marker removed, the remaining text must be a JSON array of objects; Json.NET
        ' builds one DataTable column per property name, and the loop below reads SubscriptionCode
        ' and ItemLimit from those columns.
        Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result.Replace("##WELTAZO SYNC SUCCESS##", ""))

        If dt.Rows.Count > 0 Then
            ' 200 is the starting limit, which stays in place when no row raises it; it is reset
            ' here before the rows are read.
            PageSize = 200
            For Each row As DataRow In dt.Rows
                If Not row("SubscriptionCode") Is DBNull.Value Then
                    ' Val reads the leading number of the text, so "3" gives 3 and text with no
                    ' leading digits gives 0; a null code also gives 0.
                    _storeId = Val(row("SubscriptionCode").ToString)
                Else
                    _storeId = 0
                End If
                ' Worked cases: code 2 sets _hasPaidPlan and a limit of 5000. Code 3 or higher
                ' also sets _hasPremiumPlan, hides the upgrade button and sets 50000. Codes 0 and
                ' 1 keep 200 and leave both flags as they already were, since nothing here sets
                ' them back to False.
                If _storeId > 1 Then
                    _hasPaidPlan = True
                    If _storeId = 1 Then
                        PageSize = 1000
                    End If
                    If _storeId = 2 Then
                        PageSize = 5000
                    End If
                    If _storeId > 2 Then
                        UpgradeButton.Visible = False
                        PageSize = 50000
                        _hasPremiumPlan = True
                    End If
                End If

                ' A non-null ItemLimit replaces the tier's limit; for example, code 2 with
                ' ItemLimit 8000 ends at 8000. Because this runs for every row, the last row's
                ' values decide the final PageSize and _storeId.
                If Not row("ItemLimit") Is DBNull.Value Then
                    PageSize = Val(row("ItemLimit"))
                End If
            Next

            If _isLoaded Then

                Try
                    ' The connection is opened here and closed on each path below that finishes
                    ' the update; the transaction wraps the single UPDATE so a failure can be
                    ' rolled back.
                    _connection.Open()

                    Dim trans As SqlCeTransaction
                    trans = _connection.BeginTransaction()

                    Dim qry As String = String.Empty
                    ' The item limit is saved against this store's row, so the limit from the last
                    ' sync is kept locally.
                    qry = "UPDATE OnlineStore SET StoreItemLimit = @StoreItemLimit WHERE StoreId = @Id"

                    Using cmdsetting As New SqlCeCommand
                        With cmdsetting
                            .Transaction = trans
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = qry
                            With cmdsetting.Parameters
                                .AddWithValue("@Id", StoreId)
                                .AddWithValue("@StoreItemLimit", PageSize)
                            End With

                            Try
                                ' If the UPDATE fails, the transaction is rolled back, the
                                ' connection is closed, and the first 250 characters of the error
                                ' are logged before returning.
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    trans.Rollback()
                                Catch exRollback As Exception
                                    ' If the rollback itself fails, only that error is logged, and
                                    ' the method returns at once without reaching the close below.
                                    DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "OO S D Sync RB")
                                    Exit Sub
                                End Try

                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO S D Sync")
                                Exit Sub
                            End Try
                        End With
                    End Using
                    ' CommitMode.Immediate makes SQL Server Compact flush the change to the
                    ' database file at commit time instead of deferring the write.
                    trans.Commit(CommitMode.Immediate)
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The DataTable is dropped here; plan state now lives only in the fields set above.
            dt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Process.Start with a URL opens it in the user's default browser.
    ''' </summary>
    Private Sub OpenPlanUpgradePage(sender As Object, e As EventArgs) Handles UpgradeButton.Click
        Process.Start("https://billing-vendor.example/pricing/online-store/")
    End Sub

    Private Sub OpenStoreWebsite(sender As Object, e As EventArgs) Handles VisitStoreButton.Click
        If Not _storeUrl.Contains("http") Then
            Process.Start("https://" & _storeUrl)
        Else
            Process.Start(_storeUrl)
        End If
    End Sub

    ''' <summary>
    ''' The share dialog is given the business name and store URL, and is shown modally with this
    ''' form as its owner.
    ''' </summary>
    Private Sub ShowShareStoreDialog(sender As Object, e As EventArgs) Handles ShareStoreButton.Click
        Dim fnoc As New ShareStoreForm()
        fnoc._storeName = _businessName
        fnoc._storeUrl = _storeUrl
        fnoc.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens a YouTube tutorial playlist in the default browser.
    ''' </summary>
    Private Sub OpenTutorialVideo(sender As Object, e As EventArgs) Handles TutorialVideoButton.Click
        Process.Start("https://www.youtube.com/watch?v=pOuvkRSUWNk&list=PLoHf59HlHsal5R9Nw8FRMN9HtU4YwNMi_&ab_channel=WeltazoBillSoft")
    End Sub

    Private Sub OpenPricingBanner(sender As Object, e As EventArgs) Handles UpgradeNowLabel.Click
        Process.Start("https://billing-vendor.example/pricing/online-store/")
    End Sub

    ''' <summary>
    ''' Chooses one of three promotions (own domain, electronic payments, doorstep shipping) from
    ''' the combination of _bannerFlagA, _hasPaidPlan and _hasPremiumPlan. Where more than one
    ''' promotion fits, the current millisecond serves as a cheap random pick. Each branch ends with
    ''' Exit Sub, so at most one combination is applied per call.
    ''' </summary>
    Private Sub RotateBannerAd()
        ' With all three flags False, the second is split into thirds; for example,
        ' Now.Millisecond = 450 falls in 333–665 and shows the payments promotion.
        If Not _bannerFlagA And Not _hasPaidPlan And Not _hasPremiumPlan Then
            If Now.Millisecond >= 0 And Now.Millisecond < 333 Then
                PromoImage.Image = ImageResources.IconStorePromoDomainReg
                PromoHeadingLabel.Text = "Connect to your own branded domain"
                PromoDetailLabel.Text = "Give your store a more professional look with a unique domain name"
            End If
            If Now.Millisecond >= 333 And Now.Millisecond < 666 Then
                PromoImage.Image = ImageResources.IconStorePromoAcceptPayment
                PromoHeadingLabel.Text = "Start accepting electronic payments"
                PromoDetailLabel.Text = "Allow your customers to pay through Credit Card, Debit Card, UPI, Wallet and NetBanking"
            End If
            If Now.Millisecond >= 666 And Now.Millisecond < 999 Then
                PromoImage.Image = ImageResources.IconStorePromoAppTrans
                PromoHeadingLabel.Text = "Start store to doorstep shipping"
                PromoDetailLabel.Text = "Revamp the workflow of your online store's order management, covering everything from shipping to returns."
            End If
            Exit Sub
        End If
        ' With all three flags True, no promotion applies, so the whole banner, including the
        ' upgrade label, is hidden.
        If _bannerFlagA And _hasPaidPlan And _hasPremiumPlan Then
            PromoDetailLabel.Visible = False
            PromoHeadingLabel.Visible = False
            PromoImage.Visible = False
            UpgradeNowLabel.Visible = False
            Exit Sub
        End If
        ' In the next three combinations, exactly one promotion fits, so it is shown without any
        ' random choice.
        If _bannerFlagA And _hasPaidPlan And Not _hasPremiumPlan Then
            PromoImage.Image = ImageResources.IconStorePromoAppTrans
            PromoHeadingLabel.Text = "Start store to doorstep shipping"
            PromoDetailLabel.Text = "Revamp the workflow of your online store's order management, covering everything from shipping to returns."
            Exit Sub
        End If
        If _bannerFlagA And Not _hasPaidPlan And _hasPremiumPlan Then
            PromoImage.Image = ImageResources.IconStorePromoAcceptPayment
            PromoHeadingLabel.Text = "Start accepting electronic payments"
            PromoDetailLabel.Text = "Allow your customers to pay through Credit Card, Debit Card, UPI, Wallet and NetBanking"
            Exit Sub
        End If
        If Not _bannerFlagA And _hasPaidPlan And _hasPremiumPlan Then
            PromoImage.Image = ImageResources.IconStorePromoDomainReg
            PromoHeadingLabel.Text = "Connect to your own branded domain"
            PromoDetailLabel.Text = "Give your store a more professional look with a unique domain name"
            Exit Sub
        End If
        ' In the remaining combinations, two promotions fit, and the second is split at 500; for
        ' example, 720 ms picks the second promotion of each pair.
        If _bannerFlagA And Not _hasPaidPlan And Not _hasPremiumPlan Then
            If Now.Millisecond >= 0 And Now.Millisecond < 500 Then
                PromoImage.Image = ImageResources.IconStorePromoAcceptPayment
                PromoHeadingLabel.Text = "Start accepting electronic payments"
                PromoDetailLabel.Text = "Allow your customers to pay through Credit Card, Debit Card, UPI, Wallet and NetBanking"
            End If
            If Now.Millisecond >= 500 And Now.Millisecond < 999 Then
                PromoImage.Image = ImageResources.IconStorePromoAppTrans
                PromoHeadingLabel.Text = "Start store to doorstep shipping"
                PromoDetailLabel.Text = "Revamp the workflow of your online store's order management, covering everything from shipping to returns."
            End If
            Exit Sub
        End If
        If Not _bannerFlagA And _hasPaidPlan And Not _hasPremiumPlan Then
            If Now.Millisecond >= 0 And Now.Millisecond < 500 Then
                PromoImage.Image = ImageResources.IconStorePromoDomainReg
                PromoHeadingLabel.Text = "Connect to your own branded domain"
                PromoDetailLabel.Text = "Give your store a more professional look with a unique domain name"
            End If
            If Now.Millisecond >= 500 And Now.Millisecond < 999 Then
                PromoImage.Image = ImageResources.IconStorePromoAppTrans
                PromoHeadingLabel.Text = "Start store to doorstep shipping"
                PromoDetailLabel.Text = "Revamp the workflow of your online store's order management, covering everything from shipping to returns."
            End If
            Exit Sub
        End If
        If Not _bannerFlagA And Not _hasPaidPlan And _hasPremiumPlan Then
            If Now.Millisecond >= 0 And Now.Millisecond < 500 Then
                PromoImage.Image = ImageResources.IconStorePromoDomainReg
                PromoHeadingLabel.Text = "Connect to your own branded domain"
                PromoDetailLabel.Text = "Give your store a more professional look with a unique domain name"
            End If
            If Now.Millisecond >= 500 And Now.Millisecond < 999 Then
                PromoImage.Image = ImageResources.IconStorePromoAcceptPayment
                PromoHeadingLabel.Text = "Start accepting electronic payments"
                PromoDetailLabel.Text = "Allow your customers to pay through Credit Card, Debit Card, UPI, Wallet and NetBanking"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The QR dialog is given the store URL and business name, and is shown modally.
    ''' </summary>
    Private Sub ShowQrCodeDialog(sender As Object, e As EventArgs) Handles QrCodeButton.Click
        Dim fnoc As New QrCodeForm()
        fnoc.StoreLink = _storeUrl
        fnoc.StoreTitle = _businessName
        fnoc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Colours cell 9 of each order row green only when the PaymentGateway value is exactly "PAID"
    ''' (case-sensitive), and red for any other value or for DBNull. The value is read from
    ''' _orderTable.DefaultView at the grid's row index, so the grid rows must follow the view's
    ''' order. The index check skips header cells (index -1) and any grid row beyond the table.
    ''' </summary>
    Private Sub ColorPaymentStatusCell(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles OrdersGrid.CellFormatting
        Dim dv As DataRowView
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _orderTable.Rows.Count - 1 Then
            dv = _orderTable.DefaultView(e.RowIndex)
            If dv("PaymentGateway") Is DBNull.Value Then
                OrdersGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
            Else
                If dv("PaymentGateway").ToString = "PAID" Then
                    OrdersGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Green
                Else
                    OrdersGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' View-only users are stopped before any confirmation or network call. The prompt text matches
    ''' the direction of the change about to be requested.
    ''' </summary>
    Private Sub ToggleOrderAcceptance(sender As Object, e As EventArgs) Handles PublishButton.Click
        If UserRights.IsViewOnlyMode Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If _acceptingOrders Then
            If MessageBox.Show(String.Format("Are you sure to stop accepting orders on online store?", ""), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show(String.Format("Are you sure to start accepting orders on online store?", ""), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The wait cursor is set here, and every exit path below, including errors, puts the
        ' default cursor back.
        Me.Cursor = Cursors.WaitCursor

        Dim postdata As New System.Text.StringBuilder()

        Using JsonObj As JsonWriter = New JsonTextWriter(New StringWriter(postdata))
            JsonObj.Formatting = Formatting.Indented
            JsonObj.WriteStartObject()
            JsonObj.WritePropertyName("AppName")
            JsonObj.WriteValue("BillSoft" & AppInfo.Edition)
            JsonObj.WritePropertyName("Key")
            JsonObj.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            JsonObj.WritePropertyName("StoreId")
            JsonObj.WriteValue(StoreId)
            JsonObj.WritePropertyName("DataType")
            JsonObj.WriteValue("Set Accept Order Status")
            JsonObj.WritePropertyName("Query")
            ' Query carries the requested new state as text, which is the opposite of the current
            ' _acceptingOrders; the flag itself is not changed until the server replies.
            If _acceptingOrders Then
                JsonObj.WriteValue("False")
            Else
                JsonObj.WriteValue("True")
            End If
            JsonObj.WriteEndObject()
        End Using

        Dim result As String = String.Empty
        Try
            Dim request As WebRequest = WebRequest.Create("https://store-api.example/api/v12/storeacceptorderstatussync.ashx")
            request.Method = "post"
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
            If True Then
                request.ContentType = "application/json"
                Dim postArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata.ToString())
                request.ContentLength = postArray.Length
                Dim postStream As Stream = request.GetRequestStream()
                postStream.Write(postArray, 0, postArray.Length)
                postStream.Close()
                Using response As WebResponse = request.GetResponse()
                    postStream = response.GetResponseStream()
                    Dim reader As StreamReader = New StreamReader(postStream)
                    result = reader.ReadToEnd
                    reader.Close()
                    postStream.Close()
                    response.Close()
                End Using
                ' Only a reply with the success marker is trusted. The new state is then True if
                ' the text "True" appears anywhere in the reply, and False otherwise.
                If result.Contains("##WELTAZO SUCCESS##") Then
                    If result.Contains("True") Then
                        _acceptingOrders = True
                    Else
                        _acceptingOrders = False
                    End If
                Else

                    MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default
        ' The button image and tooltip are updated from the confirmed state, so the UI matches
        ' what the server reported rather than what was requested.
        If _acceptingOrders Then
            PublishButton.Image = ImageResources.IconStoreCloseGreen35
            HelpToolTip.SetToolTip(PublishButton, "Store accepting orders")
            MessageBox.Show("Store is accepting orders!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            PublishButton.Image = ImageResources.IconStoreCloseRed35
            HelpToolTip.SetToolTip(PublishButton, "Store not accepting orders")
            MessageBox.Show("Store is not accepting orders!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the item keyword box runs the item search through the button's Click handler.
    ''' Setting Handled stops the key from being processed any further.
    ''' </summary>
    Private Sub HandleReturnKeyFirstButton(sender As Object, e As KeyEventArgs) Handles ItemKeywordBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemSearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same Enter-to-search behaviour for the coupon box and its search button.
    ''' </summary>
    Private Sub HandleReturnKeySecondButton(sender As Object, e As KeyEventArgs) Handles CouponKeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            CouponSearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rejects any key that is neither numeric nor a control character. Backspace and other control
    ''' keys pass, so editing still works. Char.IsNumber also accepts Unicode numerals outside 0–9.
    ''' </summary>
    Private Sub OnlyAllowDigitsInput(sender As Object, e As KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digits-or-control-character rule, for a second input.
    ''' </summary>
    Private Sub OnlyAllowDigitsInputSecondary(sender As Object, e As KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When DataChanged is set, answering No cancels the close. Even after the user agrees, a
    ''' running sync (_syncInProgress) still blocks closing with a warning.
    ''' </summary>
    Private Sub ConfirmFormClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If DataChanged Then
            If MessageBox.Show("Sync is pending. Are you sure to close this window without syncing online store?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                If Not SyncWorker.IsBusy Then SyncWorker.CancelAsync()
            End If
        End If
        If _syncInProgress Then
            MessageBox.Show("Sync is in progress. Kindly wait for the task to complete!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Builds an eight-character ddMMyyyy string with no separators by zero-padding day and month.
    ''' For example, day 5 and month 3 give "0503" followed by the year; the year itself is not
    ''' padded.
    ''' </summary>
    Public Function FormatDayMonthYear(ByVal D As Date) As String
        Dim Month As String = D.Month
        Dim Day As String = D.Day
        Dim Year As String = D.Year
        If Month.Length = 1 Then Month = "0" & Month
        If Day.Length = 1 Then Day = "0" & Day
        FormatDayMonthYear = Day & Month & Year
    End Function

    ''' <summary>
    ''' Copies the store identifier to the Windows clipboard as text.
    ''' </summary>
    Private Sub CopyStoreIdToClipboard(sender As Object, e As EventArgs) Handles CopyStoreIdButton.Click
        Clipboard.SetText(StoreId)
    End Sub


    Private Sub ShowOrderReportDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles OrderReportLink.LinkClicked
#If False Then
        Dim dialog As New OrderReportDialog()
        dialog.StoreId = StoreId
        dialog.ApiCredentials = ApiCredentials
        dialog.SubscriptionLevel = _storeId
        dialog.ShowDialog()
#End If
    End Sub


    Private Sub ShowCustomerReportDialog(sender As Object, e As LinkLabelLinkClickedEventArgs)
#If False Then
        Dim dialog As New StoreBannersForm()
        dialog.StoreId = StoreId
        dialog.ApiCredentials = ApiCredentials
        dialog.SubscriptionLevel = _storeId
        dialog.ShowDialog()
#End If
    End Sub

    ''' <summary>
    ''' Each settings dialog receives StoreId, ApiCredentials and _storeId, which holds the plan
    ''' code parsed by SyncSubscriptionPlan. The field names used for these values differ from
    ''' dialog to dialog.
    ''' </summary>
    Private Sub ShowPaymentGatewayDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LivePaymentGatewayLink.LinkClicked
        Dim dialog As New PaymentGatewayForm()
        dialog._storeId = StoreId
        dialog._apiCredentials = ApiCredentials
        dialog._subscriptionLevel = _storeId
        dialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' _attemptCount receives the plan code from _storeId, the same value the other dialogs get as
    ''' their subscription level.
    ''' </summary>
    Private Sub ShowEmailGatewayDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveEmailGatewayLink.LinkClicked
        Dim dialog As New EmailSettingsForm()
        dialog._storeId = StoreId
        dialog._authToken = ApiCredentials
        dialog._attemptCount = _storeId
        dialog.ShowDialog()
    End Sub

    Private Sub ShowChatWidgetDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveChatWidgetLink.LinkClicked
        Dim dialog As New WhatsAppWidgetForm()
        dialog._storeId = StoreId
        dialog._authToken = ApiCredentials
        dialog._subscriptionLevel = _storeId
        dialog.ShowDialog()
    End Sub


    Private Sub ShowStoreBannersDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveBannerLink.LinkClicked
#If False Then
        Dim dialog As New StoreBannersForm()
        dialog.StoreId = StoreId
        dialog.ApiCredentials = ApiCredentials
        dialog.SubscriptionLevel = _storeId
        dialog.ShowDialog()
#End If
    End Sub

    Private Sub ShowDeliverySettingsDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveDeliveryLink.LinkClicked
        Dim dialog As New DeliverySettingsForm()
        dialog._storeId = StoreId
        dialog._credentials = ApiCredentials
        dialog._subscriptionLevel = _storeId
        dialog.ShowDialog()
    End Sub


    ''' <summary>
    ''' _rowIndex here is given the plan code held in _storeId, while StoreId carries the store
    ''' identifier.
    ''' </summary>
    Private Sub ShowStoreLocationDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveLocationLink.LinkClicked
        Dim dialog As New StoreLocationForm()
        dialog.StoreId = StoreId
        dialog._apiCredentials = ApiCredentials
        dialog._rowIndex = _storeId
        dialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' _syncState is likewise given the plan code from _storeId.
    ''' </summary>
    Private Sub ShowLogoUploadDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveLogoLink.LinkClicked
        Dim dialog As New LogoUploadForm()
        dialog._storeId = StoreId
        dialog._authKey = ApiCredentials
        dialog._syncState = _storeId
        dialog.ShowDialog()
    End Sub

    Private Sub ShowMiscSettingsDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LiveMiscLink.LinkClicked
#If False Then
        Dim dialog As New StoreMiscSettingsForm()
        dialog._storeId = StoreId
        dialog._apiCredentials = ApiCredentials
        dialog._accountMode = _storeId
        dialog.ShowDialog()
#End If
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises ProgressChanged on the thread that started the work, so the window
    ''' title can be updated directly with the percentage reported by ReportProgress.
    ''' </summary>
    Private Sub ShowSyncProgress(sender As Object, e As ProgressChangedEventArgs) Handles SyncWorker.ProgressChanged
        Me.Text = "Online Store Control Center - Syncing..." & e.ProgressPercentage & "%"
    End Sub

    ''' <summary>
    ''' Opens the payment activation link in the default browser.
    ''' </summary>
    Private Sub OpenPaymentLink(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ActivateRazorpayLink.LinkClicked
        Process.Start("https://rzp.io/i/Im5Xxb8U")
    End Sub

    ''' <summary>
    ''' Opens the vendor's website in the default browser.
    ''' </summary>
    Private Sub OpenCompanyWebsite(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CompanyWebsiteLink.LinkClicked
        Process.Start("https://www.vendor-site.example/")
    End Sub
End Class
