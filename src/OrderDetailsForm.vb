' Shows one online order from the local SQL Server Compact database and lets the user move it
' through its status steps, record shipping, delivery or cancellation notes, print it and copy a
' summary. The opener sets _orderId before Load; fillin then fills the labels from OnlineOrders
' and the grid from OnlineOrderParticulars. StatusLabel's text is the working state:
' StatusButton_Click dispatches on it, and each committed write updates it along with the buttons
' and links, so the next click takes the next step. Each write runs one UPDATE in a transaction on
' the shared connection, and any status change makes closing return DialogResult.OK.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Globalization
Imports System.Drawing.Printing
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf
Imports Microsoft.Reporting.WinForms

Public Class OrderDetailsForm

    ''' <summary>
    ''' The connection string is read once when the form is created. The short-lived connections for
    ''' the item grid and the print tables are built from it, as is the shared connection below.
    ''' </summary>
    Dim condb As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' This shared connection is used by fillin and by every UPDATE handler. Each handler opens it
    ''' and, on success, closes it again before returning, because calling Open on a connection that
    ''' is already open raises an InvalidOperationException and the next handler would then fail.
    ''' </summary>
    Dim conn As New SqlCeConnection(condb)
    ''' <summary>
    ''' This currency symbol goes in front of every amount shown, followed by one space, so a label
    ''' reads as the symbol plus text such as " 1,250.00".
    ''' </summary>
    Dim constr As String = Defaults.CurrencySymbol
    ''' <summary>
    ''' The opener sets this order key before the form loads. Load puts it in the title straight
    ''' away, and fillin uses it as the only filter for both the header and the item queries.
    ''' </summary>
    Friend _orderId As String = String.Empty
    ''' <summary>
    ''' Set to True after any status write that commits. FormClosing turns it into DialogResult.OK.
    ''' </summary>
    Private statupdated As Boolean = False

    ''' <summary>
    ''' fillin fills this with the gateway payment ID when a paid order has one. It stays empty for
    ''' cash-on-delivery orders and for paid orders without an ID.
    ''' </summary>
    Dim paymentid As String = String.Empty
    ''' <summary>
    ''' PrintOrder refills these tables on each print from the Tmp tables and PoSSettings, then
    ''' binds them to the report's data sources by name.
    ''' </summary>
    Dim dttmpparticular As New DataTable
    Dim dtsettings As New DataTable
    Dim dttmpsubtotal As New DataTable
    Dim dttmpdoc As New DataTable
    Dim dttmptemp As New DataTable
    Dim dttmpextra As New DataTable
    ''' <summary>
    ''' This is the report that gets rendered. PrintOrder replaces it with the report object chosen
    ''' for the configured invoice template before each use.
    ''' </summary>
    Dim rptinvoice As New LocalReport

    ''' <summary>
    ''' Sets the window icon from the running executable and the title from the order key, then
    ''' fills the form. For this reason _orderId must be set before the form is shown.
    ''' </summary>
    Private Sub OrderDetailsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = _orderId & " - Order Details"

        fillin()

    End Sub

    ''' <summary>
    ''' Reads the order header with a data reader on the shared connection and fills each label,
    ''' treating DBNull as blank text. It then sets up the buttons and links for the stored status,
    ''' and finally loads the items into the grid over a separate connection. The three amounts
    ''' collected along the way feed the subtotal shown at the end.
    ''' </summary>
    Private Sub fillin()

        ' These stay at zero when the matching column is null, so the subtotal formula still
        ' works. For example, a null ShippingCharge counts as 0.
        Dim OrderCharge As Decimal = 0D
        Dim OrderAmount As Decimal = 0D
        Dim DiscountAmt As Decimal = 0D

        conn.Open()
        Dim selectquery As String = "Select * from OnlineOrders where OrderId = @OrderId"
        Dim cmd As New SqlCeCommand(selectquery, conn)
        cmd.Parameters.AddWithValue("OrderId", _orderId)
        ' Only the first matching row is read. If none matches, the labels keep the text they were
        ' given in the designer, and the status branch below then works from that text.
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read = True Then

            If dr("OrderId") IsNot DBNull.Value Then
                OrderIdValue.Text = dr("OrderId").ToString
            Else
                OrderIdValue.Text = ""
            End If

            If dr("TranDate") IsNot DBNull.Value Then
                ' The date is shown as a two-digit day, abbreviated month name, four-digit year
                ' and a 12-hour time with an AM/PM marker, using the current culture's month
                ' names.
                OrderDateValue.Text = Format(CDate(dr("TranDate")), "dd-MMM-yyyy hh:mm tt")
            Else
                OrderDateValue.Text = ""
            End If

            If dr("ClientName") IsNot DBNull.Value Then
                ClientNameValue.Text = dr("ClientName").ToString
            Else
                ClientNameValue.Text = ""
            End If

            If dr("ContactNo") IsNot DBNull.Value Then
                ContactNoValue.Text = dr("ContactNo").ToString
            Else
                ContactNoValue.Text = ""
            End If

            If dr("Address") IsNot DBNull.Value Then
                AddressValue.Text = dr("Address").ToString
            Else
                AddressValue.Text = ""
            End If

            If dr("EmailId") IsNot DBNull.Value Then
                EmailIdValue.Text = dr("EmailId").ToString
            Else
                EmailIdValue.Text = ""
            End If
            ' A null OrderAmount leaves OrderAmount at 0 and TotalAmountValue with its designer
            ' text. The charge and discount labels behave differently and fall back to an explicit
            ' 0.00.
            If dr("OrderAmount") IsNot DBNull.Value Then
                OrderAmount = CType(dr("OrderAmount"), Decimal)
                ' The en-IN culture groups digits in the Indian style, so 123456.5 is shown as
                ' 1,23,456.50 after the currency symbol.
                TotalAmountValue.Text = constr & " " & CDec(dr("OrderAmount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If

            If dr("CouponCode") IsNot DBNull.Value Then
                CouponValue.Text = dr("couponCode").ToString
            Else
                CouponValue.Text = ""
            End If
            ' The shipping charge both fills its label and is kept in OrderCharge, because the
            ' subtotal below subtracts it from the order amount.
            If dr("ShippingCharge") IsNot DBNull.Value Then
                OrderCharge = CType(dr("ShippingCharge"), Decimal)
                DeliveryChargesValue.Text = constr & " " & CDec(dr("ShippingCharge")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                DeliveryChargesValue.Text = constr & " 0.00"
            End If
            ' The discount is kept in DiscountAmt so the subtotal can add it back to reach the
            ' item total before discount.
            If dr("DiscountAmt") IsNot DBNull.Value Then
                DiscountAmt = CType(dr("DiscountAmt"), Decimal)
                DiscountValue.Text = constr & " " & CDec(dr("DiscountAmt")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                DiscountValue.Text = constr & " 0.00"
            End If

            ' Only the exact value selfpickup is shown as Self Pickup. Every other non-null value
            ' is shown as Home Delivery, and a null value leaves the label blank.
            If dr("ShippingType") IsNot DBNull.Value Then
                Select Case dr("ShippingType").ToString
                    Case "selfpickup"
                        DeliveryTypeValue.Text = "Self Pickup"
                    Case Else
                        DeliveryTypeValue.Text = "Home Delivery"
                End Select
            Else
                DeliveryTypeValue.Text = ""
            End If
            If dr("OrderNotes") IsNot DBNull.Value Then
                NotesValue.Text = dr("OrderNotes").ToString
            Else
                NotesValue.Text = ""
            End If
            ' A null Status leaves StatusLabel with its current text, which then decides the
            ' branch taken in the Select Case below.
            If dr("Status") IsNot DBNull.Value Then
                StatusLabel.Text = dr("Status").ToString
            End If
            ' Any non-null PaidAmount marks the order as paid, whatever its value. The gateway
            ' name and payment ID are appended only when present, and the green colour is set only
            ' when a payment ID exists. With no PaidAmount the order is shown in red as cash on
            ' delivery.
            If dr("PaidAmount") IsNot DBNull.Value Then
                PaymentTypeLabel.Text = "Paid"
                If dr("PaymentGateway") IsNot DBNull.Value Then
                    PaymentTypeLabel.Text = "Paid" & " - " & dr("PaymentGateway").ToString
                    If dr("PaymentID") IsNot DBNull.Value Then
                        ' The hint is shown only for orders that carry a payment ID, which is the
                        ' same case in which paymentid is filled below.
                        ToolTipHelp.Show("Click to copy payment ID", PaymentTypeLabel)
                        PaymentTypeLabel.Text += " (Pay ID : " & dr("PaymentId").ToString & ")"
                        PaymentTypeLabel.ForeColor = Color.Green
                        paymentid = dr("PaymentId").ToString
                    End If
                End If
            Else
                PaymentTypeLabel.Text = "Cash on Delivery"
                PaymentTypeLabel.ForeColor = Color.Red
            End If
        End If
        ' Sets the available actions for the stored status. The button caption names the next step
        ' StatusButton_Click will take, and the shipping and delivery links appear once the order
        ' has reached those steps. This table, StatusButton_Click and the three step methods must
        ' be kept in line when the flow changes.
        Select Case StatusLabel.Text
            Case "PENDING"
                ' A pending order keeps the designer layout apart from the caption. The cancel
                ' link and reset button stay available.
                StatusButton.Text = "Accept Order"
            Case "ACCEPTED"
                StatusButton.Text = "Ship Order"
            Case "SHIPPED"
                StatusButton.Text = "Deliver Order"
                ShippingDetailsLink.Visible = True
            ' DELIVERED is the final state. It has no further step and no cancel, only the two
            ' detail links.
            Case "DELIVERED"
                ShippingDetailsLink.Visible = True
                DeliveryDetailsLink.Visible = True
                CancelOrderLink.Visible = False
                StatusButton.Visible = False
            ' The reader is still open here, so isShipped and isDelivered can be checked. The step
            ' methods leave these flags set after cancelling, so they show whether the order got
            ' that far before it was stopped, and only then are the matching links shown. Printing
            ' moves to where the hidden reset button was.
            Case "CANCELLED"
                ResetStatusButton.Visible = False
                PrintOrderButton.Location = New Point(14, 524)
                StatusLabel.BackColor = Color.Red
                CancelOrderLink.Visible = False
                StatusButton.Visible = False
                CancelReasonLink.Visible = True
                If dr("isShipped") IsNot DBNull.Value Then
                    If CType(dr("isShipped"), Boolean) = True Then
                        ShippingDetailsLink.Visible = True
                    End If
                End If
                If dr("isDelivered") IsNot DBNull.Value Then
                    If CType(dr("isDelivered"), Boolean) = True Then
                        DeliveryDetailsLink.Visible = True
                    End If
                End If
            ' Rejected orders get exactly the same layout as cancelled ones. Only the status text
            ' differs.
            Case "REJECTED"
                ResetStatusButton.Visible = False
                PrintOrderButton.Location = New Point(14, 524)
                StatusLabel.BackColor = Color.Red
                CancelOrderLink.Visible = False
                StatusButton.Visible = False
                CancelReasonLink.Visible = True
                If dr("isShipped") IsNot DBNull.Value Then
                    If CType(dr("isShipped"), Boolean) = True Then
                        ShippingDetailsLink.Visible = True
                    End If
                End If
                If dr("isDelivered") IsNot DBNull.Value Then
                    If CType(dr("isDelivered"), Boolean) = True Then
                        DeliveryDetailsLink.Visible = True
                    End If
                End If
        End Select

        ' Moves the cancel-reason link into the gap left by hidden links. With only the shipping
        ' link showing it goes to (244, 534); with neither showing it goes to (136, 534); when
        ' both show it keeps its designer position. CancelOrderLink_LinkClicked repeats these two
        ' checks after cancelling.
        If ShippingDetailsLink.Visible = True And DeliveryDetailsLink.Visible = False And CancelReasonLink.Visible = True Then
            CancelReasonLink.Location = New Point(244, 534)
        End If

        If ShippingDetailsLink.Visible = False And DeliveryDetailsLink.Visible = False And CancelReasonLink.Visible = True Then
            CancelReasonLink.Location = New Point(136, 534)
        End If

        ' The reader is closed only here because the status branch above still reads isShipped and
        ' isDelivered from it.
        dr.Close()
        conn.Close()

        ' Items are listed in descending Id order. The Using blocks give this query its own
        ' connection and close it even if Fill throws.
        Dim selqry As String = "SELECT ItemCode, ItemName, Qty, Unit, SalePrice, MRP, Amount from OnlineOrderParticulars where OrderId = @OrderId order by Id Desc"
        Dim dtable As DataTable
        Using con = New SqlCeConnection(condb)
            Using selcmd = New SqlCeCommand(selqry, con)
                selcmd.Parameters.AddWithValue("OrderId", _orderId)
                Using da = New SqlCeDataAdapter(selcmd)
                    dtable = New DataTable
                    da.Fill(dtable)
                End Using
            End Using
        End Using

        ' The item total before shipping and discount is worked back from the stored amounts as
        ' order amount minus shipping plus discount. For example, 1,050 ordered with 50 shipping
        ' and 100 discount gives (1050 - 50) + 100 = 1,100.00. Val turns the Decimal into a Double
        ' before formatting.
        SubTotalValue.Text = constr & " " & Val((OrderAmount - OrderCharge) + DiscountAmt).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ItemsGrid.DataSource = dtable
        ' Removes the default first-row selection that appears after binding.
        ItemsGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Writes a running serial number (row index + 1) into the first cell of each row just before
    ''' it is painted, so the numbers follow the displayed order. The value is written only when it
    ''' differs, because setting a cell value makes the grid repaint, and an unconditional write
    ''' would keep raising this event.
    ''' </summary>
    Private Sub ItemsGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ItemsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(ItemsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(ItemsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ItemsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form. When a child control has focus, the form only receives this key if
    ''' its KeyPreview property is on.
    ''' </summary>
    Private Sub OrderDetailsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Puts the order back to PENDING and clears everything recorded after it: all step flags,
    ''' their dates and the three detail texts. It requires the Update right on online_store_order
    ''' and an explicit Yes. When an approval code is configured, a passcode dialog must also return
    ''' OK. Any refusal exits before the connection is opened.
    ''' </summary>
    Private Sub ResetStatusButton_Click(sender As Object, e As EventArgs) Handles ResetStatusButton.Click

        Dim userpermission As Boolean = UserRights.IsAllowed("online_store_order", "Update")

        If userpermission = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' No is the default button, so pressing Enter on this prompt abandons the reset.
        Dim resultans As DialogResult = MessageBox.Show(String.Format("Are you sure to reset status of this online order?" & Environment.NewLine & Environment.NewLine & _
                                                                      "Warning : You won't be able to undo this change.", OrderIdValue.Text), _
                                                        "User Confirmation", _
                                                        MessageBoxButtons.YesNo, _
                                                        MessageBoxIcon.Question, _
                                                        MessageBoxDefaultButton.Button2)

        If resultans = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' The passcode prompt appears only when DashboardForm holds an approval code. Closing
            ' the prompt with anything other than OK aborts the reset.
            If DashboardForm.ApprovalCode <> String.Empty Then
                Dim passfrm As New PasscodeForm
                Dim result As DialogResult = passfrm.ShowDialog()
                If result <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If
            conn.Open()
            ' The transaction wraps a single UPDATE. If it fails, the change is rolled back and
            ' the screen is left untouched, so the labels never show a change the database does
            ' not hold.
            Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
            Dim ins As String = String.Empty
            ins = "UPDATE OnlineOrders SET Status = @Status, Sync = @Sync, isAccepted = @isAccepted, isShipped = @isShipped, isDelivered = @isDelivered, "
            ins += "isCancelled = @isCancelled, AcceptDate = @AcceptDate, ShippedDate = @ShippedDate, DeliveredDate = @DeliveredDate, CancelledDate = @CancelledDate, "
            ins += "ShippingDetails = @ShippingDetails, DeliveryDetails = @DeliveryDetails, CancelReason = @CancelReason, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"

            Using con As New SqlCeConnection(condb)
                Using sCmd As New SqlCeCommand
                    With sCmd

                        .Transaction = SettingsSqlTransaction
                        .Connection = conn
                        .CommandType = CommandType.Text
                        .CommandText = ins
                        .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                        .Parameters.AddWithValue("@Status", "PENDING")
                        ' Every status write sets Sync to True. The detail-text writes further
                        ' down leave Sync as it is.
                        .Parameters.AddWithValue("@Sync", True)
                        .Parameters.AddWithValue("@isAccepted", False)
                        .Parameters.AddWithValue("@isShipped", False)
                        .Parameters.AddWithValue("@isDelivered", False)
                        .Parameters.AddWithValue("@isCancelled", False)
                        .Parameters.AddWithValue("@AcceptDate", DBNull.Value)
                        .Parameters.AddWithValue("@ShippedDate", DBNull.Value)
                        .Parameters.AddWithValue("@DeliveredDate", DBNull.Value)
                        .Parameters.AddWithValue("@CancelledDate", DBNull.Value)
                        .Parameters.AddWithValue("@DeliveryDetails", DBNull.Value)
                        .Parameters.AddWithValue("@ShippingDetails", DBNull.Value)
                        .Parameters.AddWithValue("@CancelReason", DBNull.Value)
                        ' UpdatedBy is filled with Defaults.CompanyName on every write in this
                        ' form.
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With
                    Try
                        sCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SettingsSqlTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OO Reset Status RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Reset Status")
                        Exit Sub
                    End Try
                End Using
            End Using

            ' Immediate commit mode makes SQL Server Compact flush the change to the database file
            ' before Commit returns, instead of leaving it to the background flush.
            SettingsSqlTransaction.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            ' Switches the screen to the pending layout without reloading: green status, Accept
            ' Order caption, step button and cancel link back, and all three detail links hidden.
            StatusLabel.Text = "PENDING"
            StatusLabel.BackColor = Color.Green
            ShippingDetailsLink.Visible = False
            DeliveryDetailsLink.Visible = False
            CancelReasonLink.Visible = False
            StatusButton.Text = "Accept Order"
            StatusButton.Visible = True
            CancelOrderLink.Visible = True
            ' The success is logged as a User event carrying the order key, before the
            ' confirmation box is shown.
            DatabaseLogging.LogEvent(String.Format("Online order status reset successfully, ID : {0}", OrderIdValue.Text), "User", "OO Reset Status")
            MessageBox.Show(String.Format("Order Status Reset Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            statupdated = True
        End If

    End Sub

    ''' <summary>
    ''' Marks the order CANCELLED with a cancel date, after the Update-right check and a Yes answer.
    ''' Unlike the reset, it asks for no passcode and leaves isAccepted, isShipped and isDelivered
    ''' as they were. That is what lets fillin later show the shipping and delivery links of a
    ''' cancelled order.
    ''' </summary>
    Private Sub CancelOrderLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CancelOrderLink.LinkClicked

        Dim userpermission As Boolean = UserRights.IsAllowed("online_store_order", "Update")

        If userpermission = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim resultans As DialogResult = MessageBox.Show(String.Format("Are you sure to cancel this online order?" & Environment.NewLine & Environment.NewLine & _
                                                                      "Warning : You won't be able to undo this change.", OrderIdValue.Text), _
                                                        "User Confirmation", _
                                                        MessageBoxButtons.YesNo, _
                                                        MessageBoxIcon.Question, _
                                                        MessageBoxDefaultButton.Button2)

        If resultans = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            conn.Open()
            Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
            Dim ins As String = String.Empty
            ' Only the status, the cancel flag and date, Sync and the audit columns are written.
            ' CancelReason is filled separately through CancelReasonLink.
            ins = "UPDATE OnlineOrders SET Status = @Status, Sync = @Sync, isCancelled = @isCancelled, CancelledDate = @CancelledDate,"
            ins += " UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"

            Using con As New SqlCeConnection(condb)
                Using sCmd As New SqlCeCommand
                    With sCmd

                        .Transaction = SettingsSqlTransaction
                        .Connection = conn
                        .CommandType = CommandType.Text
                        .CommandText = ins
                        .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                        .Parameters.AddWithValue("@Status", "CANCELLED")
                        .Parameters.AddWithValue("@Sync", True)
                        .Parameters.AddWithValue("@isCancelled", True)
                        ' The value first passed to AddWithValue is replaced on the same line by
                        ' the current time, and that time is what gets stored.
                        .Parameters.AddWithValue("@CancelledDate", SqlDbType.DateTime).Value = Now()
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With
                    Try
                        sCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SettingsSqlTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Cancel RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Cancel Status")
                        Exit Sub
                    End Try
                End Using
            End Using
            SettingsSqlTransaction.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            ' Switches to the cancelled layout in place. The shipping and delivery links keep
            ' whatever visibility they had, so an order cancelled after shipping still shows its
            ' shipping link.
            StatusLabel.Text = "CANCELLED"
            CancelReasonLink.Visible = True
            CancelOrderLink.Visible = False
            StatusButton.Visible = False
            statupdated = True

            ' This is the same cancel-reason placement as in fillin, applied now that the link has
            ' just become visible.
            If ShippingDetailsLink.Visible = True And DeliveryDetailsLink.Visible = False And CancelReasonLink.Visible = True Then
                CancelReasonLink.Location = New Point(244, 534)
            End If

            If ShippingDetailsLink.Visible = False And DeliveryDetailsLink.Visible = False And CancelReasonLink.Visible = True Then
                CancelReasonLink.Location = New Point(136, 534)
            End If

            DatabaseLogging.LogEvent(String.Format("Online order cancelled successfully, ID : {0}", OrderIdValue.Text), "User", "OOD Cancel")
            MessageBox.Show(String.Format("Order Cancelled Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Advances the order one step based on the status text on screen: PENDING to ACCEPTED,
    ''' ACCEPTED to SHIPPED, SHIPPED to DELIVERED. Any other text does nothing, which covers
    ''' delivered, cancelled and rejected orders whose button fillin hides anyway.
    ''' </summary>
    Private Sub StatusButton_Click(sender As Object, e As EventArgs) Handles StatusButton.Click

        Dim userpermission As Boolean = UserRights.IsAllowed("online_store_order", "Update")

        If userpermission = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The confirmation is asked only when DashboardForm.ConfirmActions is on. Otherwise the
        ' step runs on the first click.
        If DashboardForm.ConfirmActions = True Then
            Dim resultans As DialogResult = MessageBox.Show("Are you sure to update order status?", _
                                                            "User Confirmation", _
                                                            MessageBoxButtons.YesNo, _
                                                            MessageBoxIcon.Question)

            If resultans = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Select Case StatusLabel.Text
            Case "PENDING"
                AcceptOrder()
            Case "ACCEPTED"
                ShipOrder()
            Case "SHIPPED"
                DeliverOrder()
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Sets ACCEPTED with isAccepted and AcceptDate, touching no other flag, then changes the
    ''' caption to the next step. Each step method follows the same order on the shared connection:
    ''' open, begin transaction, update, commit, close. The screen is changed only after the commit.
    ''' </summary>
    Private Sub AcceptOrder()

        conn.Open()
        Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
        Dim ins As String = String.Empty
        ins = "UPDATE OnlineOrders SET Status = @Status, Sync = @Sync, isAccepted = @isAccepted, AcceptDate = @AcceptDate,"
        ins += " UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"

        Using con As New SqlCeConnection(condb)
            Using sCmd As New SqlCeCommand
                With sCmd

                    .Transaction = SettingsSqlTransaction
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = ins
                    .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                    .Parameters.AddWithValue("@Status", "ACCEPTED")
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@isAccepted", True)
                    .Parameters.AddWithValue("@AcceptDate", SqlDbType.DateTime).Value = Now()
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                End With
                Try
                    sCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SettingsSqlTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Accept RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Accept")
                    Exit Sub
                End Try
            End Using
        End Using
        SettingsSqlTransaction.Commit(CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        ' The label changes only after the commit, so StatusButton_Click moves on to shipping next
        ' time only if ACCEPTED was actually stored.
        StatusLabel.Text = "ACCEPTED"
        StatusButton.Text = "Ship Order"
        MessageBox.Show(String.Format("Order Status Changed To 'Accepted' Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        statupdated = True

    End Sub

    ''' <summary>
    ''' Sets SHIPPED with isShipped and ShippedDate. The isShipped flag stays True even if the order
    ''' is later cancelled, and fillin relies on this to show the shipping link for cancelled
    ''' orders.
    ''' </summary>
    Private Sub ShipOrder()

        conn.Open()
        Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
        Dim ins As String = String.Empty
        ins = "UPDATE OnlineOrders SET Status = @Status, Sync = @Sync, isShipped = @isShipped, ShippedDate = @ShippedDate,"
        ins += " UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"

        Using con As New SqlCeConnection(condb)
            Using sCmd As New SqlCeCommand
                With sCmd

                    .Transaction = SettingsSqlTransaction
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = ins
                    .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                    .Parameters.AddWithValue("@Status", "SHIPPED")
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@isShipped", True)
                    .Parameters.AddWithValue("@ShippedDate", SqlDbType.DateTime).Value = Now()
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                End With
                Try
                    sCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SettingsSqlTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Ship RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Ship")
                    Exit Sub
                End Try
            End Using
        End Using
        SettingsSqlTransaction.Commit(CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        StatusLabel.Text = "SHIPPED"
        ' The shipping link becomes available at this step, so shipping details can be entered
        ' straight away.
        ShippingDetailsLink.Visible = True
        StatusButton.Text = "Deliver Order"
        MessageBox.Show(String.Format("Order Status Changed To 'Shipped' Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        statupdated = True

    End Sub

    ''' <summary>
    ''' Sets DELIVERED with isDelivered and DeliveredDate, then hides the step button and the cancel
    ''' link. Delivered is the last step, and fillin shows the same layout when it loads a delivered
    ''' order.
    ''' </summary>
    Private Sub DeliverOrder()

        conn.Open()
        Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
        Dim ins As String = String.Empty
        ins = "UPDATE OnlineOrders SET Status = @Status, Sync = @Sync, isDelivered = @isDelivered, DeliveredDate = @DeliveredDate,"
        ins += " UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"

        Using con As New SqlCeConnection(condb)
            Using sCmd As New SqlCeCommand
                With sCmd

                    .Transaction = SettingsSqlTransaction
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = ins
                    .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                    .Parameters.AddWithValue("@Status", "DELIVERED")
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@isDelivered", True)
                    .Parameters.AddWithValue("@DeliveredDate", SqlDbType.DateTime).Value = Now()
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                End With
                Try
                    sCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SettingsSqlTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Deliver RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Deliver")
                    Exit Sub
                End Try
            End Using
        End Using
        SettingsSqlTransaction.Commit(CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        ' The delivery link is shown so delivery details can be entered. The shipping link is
        ' already visible from the shipping step.
        StatusLabel.Text = "DELIVERED"
        DeliveryDetailsLink.Visible = True
        StatusButton.Visible = False
        CancelOrderLink.Visible = False
        MessageBox.Show(String.Format("Order Status Changed To 'Delivered' Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        statupdated = True

    End Sub

    ''' <summary>
    ''' Opens the details dialog in SHIPPING mode for this order. Only if it closes with OK is its
    ''' UpdatedDetails text stored in ShippingDetails. Status, flags and Sync are not touched and
    ''' statupdated is not set, so editing details alone does not make the form return OK.
    ''' </summary>
    Private Sub ShippingDetailsLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ShippingDetailsLink.LinkClicked

        Dim dt As New OrderStatusDetailsForm
        dt.Status = "SHIPPING"
        dt.OrderId = OrderIdValue.Text
        Dim result As DialogResult = dt.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            conn.Open()
            Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
            Dim insqry As String = String.Empty
            ' The UPDATE writes just the one details column plus the audit columns. The rollback,
            ' close and logging path matches the status writes.
            insqry = "UPDATE OnlineOrders SET ShippingDetails = @Details, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id "

            Using con As New SqlCeConnection(condb)
                Using sCmd As New SqlCeCommand
                    With sCmd

                        .Transaction = SettingsSqlTransaction
                        .Connection = conn
                        .CommandType = CommandType.Text
                        .CommandText = insqry
                        .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                        .Parameters.AddWithValue("@Details", dt.UpdatedDetails)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With
                    Try
                        sCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SettingsSqlTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Details RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Details")
                        Exit Sub
                    End Try
                End Using
            End Using
            SettingsSqlTransaction.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show(String.Format("Shipping Details Saved Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the shipping link, but in DELIVER mode, storing the dialog's text in
    ''' DeliveryDetails.
    ''' </summary>
    Private Sub DeliveryDetailsLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeliveryDetailsLink.LinkClicked

        Dim dt As New OrderStatusDetailsForm
        dt.Status = "DELIVER"
        dt.OrderId = OrderIdValue.Text
        Dim result As DialogResult = dt.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            conn.Open()
            Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
            Dim insqry As String = String.Empty
            insqry = "UPDATE OnlineOrders SET DeliveryDetails = @Details, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id "

            Using con As New SqlCeConnection(condb)
                Using sCmd As New SqlCeCommand
                    With sCmd

                        .Transaction = SettingsSqlTransaction
                        .Connection = conn
                        .CommandType = CommandType.Text
                        .CommandText = insqry
                        .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                        .Parameters.AddWithValue("@Details", dt.UpdatedDetails)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With
                    Try
                        sCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SettingsSqlTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Details RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Details")
                        Exit Sub
                    End Try
                End Using
            End Using
            SettingsSqlTransaction.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show(String.Format("Delivery Details Saved Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Same flow again in CANCEL mode, storing the text in CancelReason. The link is shown only for
    ''' cancelled or rejected orders.
    ''' </summary>
    Private Sub CancelReasonLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CancelReasonLink.LinkClicked

        Dim dt As New OrderStatusDetailsForm
        dt.Status = "CANCEL"
        dt.OrderId = OrderIdValue.Text
        Dim result As DialogResult = dt.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            conn.Open()
            Dim SettingsSqlTransaction As SqlCeTransaction = conn.BeginTransaction()
            Dim insqry As String = String.Empty
            insqry = "UPDATE OnlineOrders SET CancelReason = @Details, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id "

            Using con As New SqlCeConnection(condb)
                Using sCmd As New SqlCeCommand
                    With sCmd

                        .Transaction = SettingsSqlTransaction
                        .Connection = conn
                        .CommandType = CommandType.Text
                        .CommandText = insqry
                        .Parameters.AddWithValue("@Id", OrderIdValue.Text)
                        .Parameters.AddWithValue("@Details", dt.UpdatedDetails)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With
                    Try
                        sCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SettingsSqlTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "OOD Details RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OOD Details")
                        Exit Sub
                    End Try
                End Using
            End Using
            SettingsSqlTransaction.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show(String.Format("Cancellation Reason Saved Successfully!!", OrderIdValue.Text), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Prints straight to the printer when DashboardForm.ShowPrintPreview is True or the template
    ''' name contains mm, as the 58mm and 72mm templates do. Otherwise it hands the order to
    ''' PrintPreviewForm2. PrintOrder catches its own errors, so the default cursor is always
    ''' restored.
    ''' </summary>
    Private Sub PrintOrderButton_Click(sender As Object, e As EventArgs) Handles PrintOrderButton.Click

        If DashboardForm.ShowPrintPreview = True OrElse Defaults.InvoiceTemplate.Contains("mm") = True Then
            Me.Cursor = Cursors.WaitCursor
            PrintOrder(Defaults.InvoiceTemplate, "Non GST")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' DocumentType and DocumentNumber must be set before the preview form is shown, because it
        ' reads them from DashboardForm. If that form is already visible it is not shown again.
        DashboardForm.DocumentType = "ONLINE SALE ORDER"
        DashboardForm.DocumentNumber = OrderIdValue.Text
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Renders the order with the report chosen for Defaults.InvoiceTemplate and prints the PDF
    ''' without a preview. The template sets three flags. galiasprint picks the subtotal source and
    ''' adds the GSTSummary parameter. isshowrowzero marks the 58mm and 72mm receipts, which get
    ''' their own parameter set and the POS printer. ShowCouponInfo is a label handed to
    ''' OrderDocumentBuilder and AppUtilities.
    ''' </summary>
    Private Sub PrintOrder(ByVal frm As String, ByVal doctype As String)

        Try
            Dim galiasprint As Boolean = False
            Dim showclientinfo As Boolean = False
            Dim isshowrowzero As Boolean = False
            Dim ShowCouponInfo As String = String.Empty

            ' Unknown template names fall back to the first A4 report with all three flags off.
            Select Case Defaults.InvoiceTemplate ' Decide ReportViewer Form Here for right paper size
                ' Among the page-size templates, galiasprint is set only for A4 Trend 2 to 5 and
                ' A4 Classic 3, and A4 Classic 3 uses the Web7 report. None of them set
                ' isshowrowzero, so they take the invoice printer and the shorter parameter set.
                Case "A4 Trend 1"
                    rptinvoice = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    rptinvoice = InvoicePrinter2.Rpta4Web2Report
                    galiasprint = True
                Case "A4 Trend 3"
                    rptinvoice = InvoicePrinter2.Rpta4Web3Report
                    galiasprint = True
                Case "A4 Trend 4"
                    rptinvoice = InvoicePrinter2.Rpta4Web4Report
                    galiasprint = True
                Case "A4 Trend 5"
                    rptinvoice = InvoicePrinter2.Rpta4Web5Report
                    galiasprint = True
                Case "A4 Trend 6"
                    rptinvoice = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    rptinvoice = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    rptinvoice = InvoicePrinter2.Rpta4Classic2Report
                Case "A4 Classic 3"
                    rptinvoice = InvoicePrinter2.Rpta4Web7Report
                    galiasprint = True
                Case "A5 Classic 1"
                    rptinvoice = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    rptinvoice = InvoicePrinter2.Rpta5Classic2Report
                Case "A5 Classic 3"
                    rptinvoice = InvoicePrinter2.Rpta5Classic3Report
                Case "A5 Classic 4"
                    rptinvoice = InvoicePrinter2.Rpta5Classic4Report
                ' Receipt templates use the 58mm or 72mm report by name. The Classic ones use the
                ' POSFINALAMOUNT label, and the Trend ones use POSNETAMOUNT with galiasprint.
                ' Names ending in an odd number show client info; even ones hide it.
                Case "58mm Classic 1"
                    rptinvoice = InvoicePrinter2.Pos58mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    rptinvoice = InvoicePrinter2.Pos58mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos58mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos58mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = True
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    galiasprint = True
                    rptinvoice = InvoicePrinter2.Pos72mmReport
                    showclientinfo = False
                    isshowrowzero = True
                    ShowCouponInfo = "POSNETAMOUNT"
                Case Else
                    rptinvoice = InvoicePrinter2.Rpta4Web1Report
            End Select

            ' These two shared fields are set before PrepareOrderDocument runs so that call can
            ' see them. They are not arguments, so the next print overwrites them. For page-size
            ' templates the label is empty and the flag is False.
            OrderDocumentBuilder._label = ShowCouponInfo
            OrderDocumentBuilder._isReady = isshowrowzero
            ' When PrepareOrderDocument returns False, nothing is printed and no message is shown.
            If OrderDocumentBuilder.PrepareOrderDocument(OrderIdValue.Text, "DIRECT") = True Then

                ' The Tmp tables and PoSSettings are read only after these two calls return. Each
                ' is read in full through its own short-lived connection into the form's DataTable
                ' fields.
                Call InvoicePrinter2.SaveDocumentSetup("Non GST", "SALE ORDER", "Classic")

                Dim selquery As String = "Select * from TmpDocumentParticulars"

                Using con As New SqlCeConnection(condb)
                    Using cmd As New SqlCeCommand(selquery, con)
                        Using da As New SqlCeDataAdapter(cmd)
                            dttmpparticular = New DataTable
                            da.Fill(dttmpparticular)
                        End Using
                    End Using
                End Using

                selquery = "Select * from PoSSettings"

                Using con As New SqlCeConnection(condb)
                    Using cmd As New SqlCeCommand(selquery, con)
                        Using da As New SqlCeDataAdapter(cmd)
                            dtsettings = New DataTable
                            da.Fill(dtsettings)
                        End Using
                    End Using
                End Using

                selquery = "Select * from TmpDocumentSubTotals"

                Using con As New SqlCeConnection(condb)
                    Using cmd As New SqlCeCommand(selquery, con)
                        Using da As New SqlCeDataAdapter(cmd)
                            dttmpsubtotal = New DataTable
                            da.Fill(dttmpsubtotal)
                        End Using
                    End Using
                End Using

                selquery = "Select * from TmpDocuments"

                Using con As New SqlCeConnection(condb)
                    Using cmd As New SqlCeCommand(selquery, con)
                        Using da As New SqlCeDataAdapter(cmd)
                            dttmpdoc = New DataTable
                            da.Fill(dttmpdoc)
                        End Using
                    End Using
                End Using

                selquery = "Select * from TmpDocumentSetup"

                Using con As New SqlCeConnection(condb)
                    Using cmd As New SqlCeCommand(selquery, con)
                        Using da As New SqlCeDataAdapter(cmd)
                            dttmptemp = New DataTable
                            da.Fill(dttmptemp)
                        End Using
                    End Using
                End Using

                ' Data sources are cleared first because the same report object is reused for
                ' every print and would otherwise keep the previous tables. Each name added must
                ' match a dataset in the report definition.
                rptinvoice.DataSources.Clear()
                rptinvoice.DataSources.Add(New ReportDataSource("Particulars", dttmpparticular))
                rptinvoice.DataSources.Add(New ReportDataSource("PoSSettings", dtsettings))
                rptinvoice.DataSources.Add(New ReportDataSource("MainData", dttmpdoc))
                rptinvoice.DataSources.Add(New ReportDataSource("Setup", dttmptemp))
                ' The logo/signature and GST summary tables are taken from InvoicePrinter2 as they
                ' stand at this moment.
                rptinvoice.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
                rptinvoice.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
                ' galiasprint templates take SubTotals from InvoicePrinter2's total summary table.
                ' The others use the rows just read from TmpDocumentSubTotals.
                If galiasprint = True Then
                    rptinvoice.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
                Else
                    rptinvoice.DataSources.Add(New ReportDataSource("SubTotals", dttmpsubtotal))
                End If

                ' Input Preference
                Dim ShowGSTSummary As String = "NONE"
                Dim ShowLedgerBalance As Boolean = False

                Dim griditem As String = "MRP"

                ' These values are shared by both parameter sets. Which of them are passed depends
                ' on the report, because LocalReport.SetParameters rejects a parameter that the
                ' report does not define.
                Dim rpar0 As New ReportParameter("ItemFontName", Defaults.FontFamily)
                Dim rpar1 As New ReportParameter("DocType", doctype)
                Dim rpar2 As New ReportParameter("GSTSummary", ShowGSTSummary)
                Dim rpar3 As New ReportParameter("ShowBranding", Defaults.UseBoldFont)
                Dim rpar4 As New ReportParameter("Signatory", Defaults.LicenseKey)
                Dim rpar5 As New ReportParameter("PrintType", "Original")
                Dim rpar6 As New ReportParameter("GridType", griditem)
                Dim rpar7 As New ReportParameter("PrintAcknowledgement", ShowLedgerBalance)
                Dim rpar8 As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)

                ' Page-size reports get eight parameters, or nine with GSTSummary for galiasprint
                ' templates. SetParameters matches parameters by name, so their order in the array
                ' does not matter.
                If isshowrowzero = False Then

                    If galiasprint = True Then
                        Dim rparams() As ReportParameter = {rpar3, rpar4, rpar5, rpar7, rpar6, rpar2, rpar1, rpar0, rpar8}
                        rptinvoice.SetParameters(rparams)
                    Else
                        Dim rparams() As ReportParameter = {rpar3, rpar4, rpar5, rpar7, rpar6, rpar1, rpar0, rpar8}
                        rptinvoice.SetParameters(rparams)
                    End If

                Else

                    ' Receipt reports get their own eleven-parameter set with title, user, time
                    ' and client-info switches. ShowClientInfo follows the odd/even template
                    ' choice above, and the title is fixed to ONLINE SALE ORDER.
                    ShowGSTSummary = "NONE"
                    griditem = "MRP"
                    Dim rpar9 As New ReportParameter("DocumentTitle", "ONLINE SALE ORDER")
                    Dim rpar2x As New ReportParameter("GSTSummary", ShowGSTSummary)
                    Dim rpar6x As New ReportParameter("GridType", griditem)
                    Dim rpar10 As New ReportParameter("ShowUser", True)
                    Dim rpar11 As New ReportParameter("ShowTime", True)
                    Dim rpar12 As New ReportParameter("ShowTitle", True)
                    Dim rpar13 As New ReportParameter("ShowClientInfo", showclientinfo)

                    Dim HeadDisc As String = String.Empty
                    ' When MRP savings display is on, AppUtilities.BillingMode is switched to the
                    ' template's label before FormatDiscountTotal builds the Discount text.
                    ' Otherwise Discount is an empty string. BillingMode is shared state and stays
                    ' changed after this call.
                    If DashboardForm.ShowMrpSavings = True Then
                        AppUtilities.BillingMode = ShowCouponInfo
                        HeadDisc = AppUtilities.FormatDiscountTotal("", 0D)
                    End If
                    Dim rpar14 As New ReportParameter("Discount", HeadDisc)
                    Dim rpar15 As New ReportParameter("LedgerBalance", "")

                    Dim rparams() As ReportParameter = {rpar3, rpar12, rpar10, rpar11, rpar13, rpar6x, rpar14, rpar2x, rpar15, rpar0, rpar9}
                    rptinvoice.SetParameters(rparams)
                End If

                ' The report is rendered to PDF bytes in memory and loaded into an off-screen
                ' PdfViewer, which does the actual printing. Clearing mybyte drops only the local
                ' reference, since the stream still holds the bytes. The stream and viewer are
                ' disposed when their blocks end.
                Dim mybyte As Byte() = rptinvoice.Render("PDF")
                Using ms As New MemoryStream(mybyte)
                mybyte = Nothing
                Using mViewer As New PdfViewer
                mViewer.LoadDocument(ms)

                ' A new PrinterSettings starts on the system default printer, which is kept when
                ' the configured name is empty. Receipts go to PosPrinterName and page-size
                ' documents to InvoicePrinterName.
                Dim prnset As New System.Drawing.Printing.PrinterSettings
                If isshowrowzero = False Then
                    If DashboardForm.InvoicePrinterName <> String.Empty Then
                        prnset.PrinterName = DashboardForm.InvoicePrinterName
                    End If
                Else
                    If DashboardForm.PosPrinterName <> String.Empty Then
                        prnset.PrinterName = DashboardForm.PosPrinterName
                    End If
                End If
                ' Every print is forced to portrait, whatever the printer's own default
                ' orientation is.
                Dim devPrnSetting As New PdfPrinterSettings(prnset)
                devPrnSetting.PageOrientation = PdfPrintPageOrientation.Portrait

                ' An empty PrintScale chooses between fit-to-page and actual size from
                ' PrintScaleMode, and only the exact text Fit selects fitting. A non-empty value
                ' is a custom scale read with Val, so "90" gives 90 and "95%" gives 95, while text
                ' with no leading number gives 0.
                If DashboardForm.PrintScale = String.Empty Then
                    If DashboardForm.PrintScaleMode = "Fit" Then
                        devPrnSetting.ScaleMode = PdfPrintScaleMode.Fit
                    Else
                        devPrnSetting.ScaleMode = PdfPrintScaleMode.ActualSize
                    End If
                Else
                    devPrnSetting.ScaleMode = PdfPrintScaleMode.CustomScale
                    devPrnSetting.Scale = Val(DashboardForm.PrintScale)
                End If

                ' The DevExpress print progress dialog is suppressed, so printing shows no window
                ' of its own.
                mViewer.ShowPrintStatusDialog = False
                mViewer.Print(devPrnSetting)
                End Using

                End Using
            End If

        Catch ex As Exception
            ' Any failure in choosing, filling, rendering or printing ends here with a generic
            ' checklist. The exception text is neither shown nor logged.
            MessageBox.Show("Something Wrong Happened While Printing!! Try Again" & Environment.NewLine & Environment.NewLine & _
                            "Steps you may take to solve this issue :" & Environment.NewLine & _
                            "1. Check whether printer (driver) is installed or not." & Environment.NewLine & _
                            "2. Check printer configuration in 'General Settings'" & Environment.NewLine & _
                            "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' A caller that reads this form's DialogResult gets OK only when at least one status write
    ''' committed while the form was open. Saving detail text alone leaves the result unset.
    ''' </summary>
    Private Sub OrderDetailsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If statupdated = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Copies a plain-text summary to the clipboard as labelled lines in this order: order ID,
    ''' date, amount, customer, contact number, email, address, notes and coupon, each ending with a
    ''' line break. Values come from the labels, so they carry the on-screen formatting, including
    ''' the currency symbol and Indian digit grouping.
    ''' </summary>
    Private Sub CopyOrderButton_Click(sender As Object, e As EventArgs) Handles CopyOrderButton.Click

        Dim toprint As String = String.Concat( _
                                              String.Concat( _
                                                            String.Concat( _
                                                                          String.Concat( _
                                                                                        String.Concat( _
                                                                                                      String.Concat( _
                                                                                                                    String.Concat( _
                                                                                                                                  String.Concat("Order ID : " & OrderIdValue.Text & Environment.NewLine, "Order Date : ", OrderDateValue.Text, Environment.NewLine), "Order Amount : ", TotalAmountValue.Text, Environment.NewLine), "Customer : ", ClientNameValue.Text, Environment.NewLine), "Contact No. : ", ContactNoValue.Text, Environment.NewLine), "Email ID : ", EmailIdValue.Text, Environment.NewLine), "Address : ", AddressValue.Text, Environment.NewLine), "Order Notes : ", NotesValue.Text, Environment.NewLine), "Coupon : ", CouponValue.Text, Environment.NewLine)
        ' Replaces whatever text was on the clipboard before.
        Clipboard.SetText(toprint)

    End Sub

End Class
