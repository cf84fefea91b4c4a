' Handles the product image panel (switching cameras, saving and clearing the stored product
' image) and several field-level behaviours of the product entry screen. Image save and delete
' both update the ProductMaster row for ProductId inside a transaction on the form's shared
' _connection, which each handler opens and closes itself. Camera switching flips
' ActiveDeviceIndex between 0 and 1, saves the choice through BillingData and restarts
' VideoSourcePlayer1 on that device. The remaining handlers uppercase codes, clamp rate and
' percent inputs, recompute the opening stock value, add new locations to LocationMaster after
' confirmation, and pass values to and from the price catalog and unit dialogs.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing.Imaging
Imports System.Collections.Generic
Imports AForge.Video.DirectShow


Partial Public Class ProductEntryForm
    Inherits System.Windows.Forms.Form

    'Image Capture Settings
#Region "Start - Camera Device and Image Saving Variables"
#End Region

#Region "Start - Private Sub Camera Control Buttons"
    ''' <summary>
    ''' Switching only ever alternates between index 0 and index 1, because any index other than 0
    ''' becomes 0. With three or more devices, entries beyond the second are never chosen here. The
    ''' new index is saved through BillingData before the player is restarted.
    ''' </summary>
    Private Sub ToggleVideoDevice(sender As Object, e As EventArgs) Handles BtnVideoDevice.Click

        ' With zero or one device there is nothing to switch to, so the method returns before it
        ' touches the running player or the saved device id.
        If DeviceIndexes.Count = 0 Then
            MessageBox.Show("Oops!! No Video Device Available", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        ElseIf DeviceIndexes.Count = 1 Then
            MessageBox.Show("Oops!! No Other Video Device Available", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        ElseIf DeviceIndexes.Count > 1 Then
            If ActiveDeviceIndex = 0 Then
                Call BillingData.SaveVideoDeviceId(1)
                ActiveDeviceIndex = 1
            Else
                Call BillingData.SaveVideoDeviceId(0)
                ActiveDeviceIndex = 0
            End If
        End If

        ' WaitForStop blocks until capture has ended, so the player is fully stopped before its
        ' VideoSource is replaced below.
        If VideoSourcePlayer1.IsRunning Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
        End If

        If VideoSourcePlayer1.IsRunning = False Then
            ' VideoDeviceCollection is indexed directly by ActiveDeviceIndex, so it must hold at
            ' least two entries whenever DeviceIndexes.Count is above one.
            CaptureDevice = New VideoCaptureDevice(VideoDeviceCollection(ActiveDeviceIndex).MonikerString)
            VideoSourcePlayer1.VideoSource = CaptureDevice
            VideoSourcePlayer1.Start()
        End If
    End Sub
    ''' <summary>
    ''' On the Item Search screen, a new item (no selected id) needs the Add right and an existing
    ''' item needs the Update right. After that the Add right is required on every screen, so Update
    ''' alone is not enough to reach the save.
    ''' </summary>
    Private Sub SaveProductImage(sender As Object, e As EventArgs) Handles BtnImageSave.Click
        If My.Forms.ItemSearchForm._selectedItemId = String.Empty And CurrentScreen = "Item Search" Then
            If UserRights.IsAllowed("item_master", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        If My.Forms.ItemSearchForm._selectedItemId <> String.Empty And CurrentScreen = "Item Search" Then
            If UserRights.IsAllowed("item_master", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        If UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to set product image?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        ' The preview is re-encoded as JPEG at quality 75 before storing. When no preview image is
        ' set, ItemImage receives Nothing, while ItemImageAvail is still written as True below.
        Dim _PicByte() As Byte
        If ImageProfile.BackgroundImage IsNot Nothing Then
            Dim MyImageStream As New MemoryStream()

            ' An explicit codec plus EncoderParameters is needed to set the quality. Image.Save
            ' with only an ImageFormat uses the encoder's default quality, which is what the
            ' delete handler does.
            Dim _CodecInfo As ImageCodecInfo = DatabaseChecks.GetImageCodecByMimeType("image/jpeg")
            Dim _EncoderParameters As New EncoderParameters(1)
            _EncoderParameters.Param(0) = New EncoderParameter(Encoder.Quality, 75L)
            ImageProfile.BackgroundImage.Save(MyImageStream, _CodecInfo, _EncoderParameters)

            _PicByte = MyImageStream.ToArray()
        Else
            _PicByte = Nothing
        End If

        Dim cmdInsert As String = String.Empty
        ' _connection is shared at form level and must be closed before this Open succeeds. The
        ' success path and the ExecuteNonQuery failure path below both close it again so later
        ' handlers can reopen it.
        _connection.Open()
        Dim cmdTrans As SqlCeTransaction = _connection.BeginTransaction()
        Dim cmdText As String = String.Empty

        cmdText = "UPDATE ProductMaster SET ItemImage = @ItemImage, ItemImageAvail = @ItemImageAvail WHERE Id = @Id"
        Using CMD_ProductImageSave As New SqlCeCommand
            CMD_ProductImageSave.Transaction = cmdTrans
            CMD_ProductImageSave.Connection = _connection
            CMD_ProductImageSave.CommandType = CommandType.Text
            CMD_ProductImageSave.CommandText = cmdText

            With CMD_ProductImageSave
                .Parameters.AddWithValue("@Id", ProductId)
                .Parameters.AddWithValue("@ItemImage", _PicByte)
                .Parameters.AddWithValue("@ItemImageAvail", True)
            End With
            ' If the update fails, the transaction is rolled back. If the rollback itself throws,
            ' only the rollback error is logged and the method exits. Otherwise the connection is
            ' closed and the original error is logged. Both logs keep the first 250 characters of
            ' the exception text.
            Try
                CMD_ProductImageSave.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cmdTrans.Rollback()
                    cmdTrans.Dispose()
                    CMD_ProductImageSave.Dispose()
                Catch ex2 As Exception
                    cmdTrans.Dispose()
                    CMD_ProductImageSave.Dispose()
                    Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Image Save 1 RB")
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                cmdTrans.Dispose()
                CMD_ProductImageSave.Dispose()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Image Save 1")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file at
        ' commit rather than deferring the flush.
        cmdTrans.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        cmdTrans.Dispose()
        Call DatabaseLogging.LogEvent(String.Format("Product images '{0}' successfully saved", ProductId), "User", "Product Image Save")
        MessageBox.Show(String.Format("Product Image Saved Successfully", ProductId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' The confirmation prompt comes before the delete-right check, so a user without the right is
    ''' asked to confirm first and then refused.
    ''' </summary>
    Private Sub DeleteProductImage(sender As Object, e As EventArgs) Handles BtnImageDelete.Click
        If MessageBox.Show("Are you sure to delete product image?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        ElseIf UserRights.IsAllowed("item_master", "delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The placeholder icon replaces the preview and is itself encoded and stored in ItemImage.
        ' ItemImageAvail set to False is what marks that no real image exists. This encoding uses
        ' default JPEG settings, unlike the quality-75 save.
        ImageProfile.BackgroundImage = ImageResources.IconProductPh100
        ImageProfile.BackgroundImageLayout = ImageLayout.Center

        Dim _PicByte() As Byte
        ' Because the placeholder was just assigned, this branch runs unless the resource yields
        ' Nothing.
        If ImageProfile.BackgroundImage IsNot Nothing Then
            Dim MyImageStream As New MemoryStream()
            ImageProfile.BackgroundImage.Save(MyImageStream, ImageFormat.Jpeg)

            _PicByte = MyImageStream.ToArray()
        Else
            _PicByte = Nothing
        End If

        Dim cmdInsert As String = String.Empty
        _connection.Open()
        Dim cmdTrans As SqlCeTransaction = _connection.BeginTransaction()
        Dim cmdText As String = String.Empty

        cmdText = "UPDATE ProductMaster SET ItemImage = @ItemImage, ItemImageAvail = @ItemImageAvail WHERE Id = @Id"
        Using CMD_ProductImageDelete As New SqlCeCommand
            CMD_ProductImageDelete.Transaction = cmdTrans
            CMD_ProductImageDelete.Connection = _connection
            CMD_ProductImageDelete.CommandType = CommandType.Text
            CMD_ProductImageDelete.CommandText = cmdText

            With CMD_ProductImageDelete
                .Parameters.AddWithValue("@Id", ProductId)
                .Parameters.AddWithValue("@ItemImage", _PicByte)
                .Parameters.AddWithValue("@ItemImageAvail", False)
            End With
            Try
                CMD_ProductImageDelete.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cmdTrans.Rollback()
                    cmdTrans.Dispose()
                    CMD_ProductImageDelete.Dispose()
                Catch ex2 As Exception
                    cmdTrans.Dispose()
                    CMD_ProductImageDelete.Dispose()
                    Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Image Del 1 RB")
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                cmdTrans.Dispose()
                CMD_ProductImageDelete.Dispose()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Image Del 1")
                Exit Sub
            End Try
        End Using

        cmdTrans.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        cmdTrans.Dispose()
        Call DatabaseLogging.LogEvent(String.Format("Product images '{0}' successfully deleted", ProductId), "User", "Product Image Delete")
        MessageBox.Show(String.Format("Product Image Deleted Successfully", ProductId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Undocking before hiding releases the panel's fill layout. ResetImagePanel then stops the
    ''' camera and restores the placeholder, so the panel reopens in a clean state.
    ''' </summary>
    Private Sub HideImagePanel2(sender As Object, e As EventArgs) Handles BtnCancel.Click
        PanelImage.Dock = DockStyle.None
        PanelImage.Visible = False
        Call ResetImagePanel()
    End Sub

    ''' <summary>
    ''' Used by both the Cancel button and form closing. Waiting for the stop means capture has
    ''' ended before the placeholder is shown or the form goes away.
    ''' </summary>
    Private Sub ResetImagePanel()
        If VideoSourcePlayer1.IsRunning Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
        End If
        ImageProfile.BackgroundImage = ImageResources.IconProductPh100
        ImageProfile.BackgroundImageLayout = ImageLayout.Center
        ImageProfile.Visible = True
    End Sub

    Private Sub ResetImageOnClose(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ResetImagePanel()
    End Sub
#End Region

    ''' <summary>
    ''' Converting on Leave keeps the text untouched while the user is still typing.
    ''' </summary>
    Private Sub UppercaseProductCode(sender As Object, e As EventArgs) Handles TxtProductCode.Leave
        Me.TxtProductCode.Text = Me.TxtProductCode.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Checking Internal clears and disables the print, tracking, one-click and expiry options.
    ''' Unchecking only re-enables them, so options cleared earlier stay unchecked until the user
    ''' sets them again.
    ''' </summary>
    Private Sub ToggleDependentOptions(sender As Object, e As EventArgs) Handles ChkInternal.CheckedChanged
        If ChkInternal.Checked Then
            PrintDescCheck.Checked = False
            PrintSerialCheck.Checked = False
            ChkTracking.Checked = False
            ChkOneClick.Checked = False
            ChkPrintExpiry.Checked = False
            PrintDescCheck.Enabled = False
            PrintSerialCheck.Enabled = False
            ChkTracking.Enabled = False
            ChkOneClick.Enabled = False
            ChkPrintExpiry.Enabled = False
        Else
            PrintDescCheck.Enabled = True
            PrintSerialCheck.Enabled = True
            ChkTracking.Enabled = True
            ChkOneClick.Enabled = True
            ChkPrintExpiry.Enabled = True
        End If
    End Sub

    Private Sub UppercaseBarcode(sender As Object, e As EventArgs) Handles TxtBarcode.Leave
        Me.TxtBarcode.Text = Me.TxtBarcode.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Three text boxes of the catalog dialog carry the sale price, group id and brand id in and
    ''' out. They are copied back only when the dialog returns OK, so Cancel leaves all three
    ''' unchanged. Focus returns to the sale price box in either case.
    ''' </summary>
    Private Sub OpenPriceCatalogDialog(sender As Object, e As EventArgs) Handles ImageCatalog.Click
        Dim itemNoAdd As New PriceCatalogForm

        itemNoAdd.SalePriceBox.Text = Trim(SalePriceBox.Text)
        itemNoAdd.SalePrice2Box.Text = SelectedGroupId
        itemNoAdd.SalePrice3Box.Text = SelectedBrandId

        If itemNoAdd.ShowDialog() = DialogResult.OK Then
            SalePriceBox.Text = itemNoAdd.SalePriceBox.Text
            SelectedGroupId = itemNoAdd.SalePrice2Box.Text
            SelectedBrandId = itemNoAdd.SalePrice3Box.Text
        End If
        SalePriceBox.Focus()
    End Sub

    ''' <summary>
    ''' Only reacts while this box has focus, so text set from code does not overwrite the stored
    ''' opening value. For example, price 12.5 and stock 4 give 50, and a zero result shows blank.
    ''' Val reads only the leading numeric part, so non-numeric text counts as 0.
    ''' </summary>
    Private Sub CalculateTotalOnStockChange(sender As Object, e As EventArgs) Handles OpeningStockBox.TextChanged
        If OpeningStockBox.Focused = True Then
            TxtOpStockVal.Text = Math.Round(Val(PurchasePriceBox.Text) * Val(OpeningStockBox.Text), 2)
            If Val(TxtOpStockVal.Text) = 0 Then
                TxtOpStockVal.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Values above 999 reset to "0" rather than being capped; for example, typing 1000 gives 0.
    ''' Setting Text raises TextChanged again, but "0" passes the check, so it does not loop. Select
    ''' moves the caret back to the end after the text is replaced.
    ''' </summary>
    Private Sub ClampCessRate(sender As Object, e As EventArgs) Handles TxtCess.TextChanged
        If Val(TxtCess.Text) > 999 Then
            TxtCess.Text = "0"
            TxtCess.Select(TxtCess.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the cess rate, the discount is capped rather than reset: typing 150 leaves 100 with
    ''' the caret at the end.
    ''' </summary>
    Private Sub ClampPercent(sender As Object, e As EventArgs) Handles SaleDiscountBox.TextChanged
        If Val(SaleDiscountBox.Text) > 100 Then
            SaleDiscountBox.Text = "100"
            SaleDiscountBox.Select(SaleDiscountBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the opening-stock handler: price 20 with stock 3 gives 60, and it reacts only while
    ''' the price box has focus.
    ''' </summary>
    Private Sub CalculateTotalOnPriceChange(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        If PurchasePriceBox.Focused = True Then
            TxtOpStockVal.Text = Math.Round(Val(PurchasePriceBox.Text) * Val(OpeningStockBox.Text), 2)
            If Val(TxtOpStockVal.Text) = 0 Then
                TxtOpStockVal.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' On losing focus, the name is trimmed and title-cased, then looked up in LocationMaster. An
    ''' existing name ends the handler silently. A new name needs user confirmation (No clears the
    ''' combo box) and the Add right before it is inserted. The insert uses its own connection built
    ''' from ConnectionString in a Using block, not _connection.
    ''' </summary>
    Private Sub SaveNewLocation(sender As Object, e As EventArgs) Handles CmbLocation.LostFocus
        CmbLocation.Text = AppUtilities.ToTitleCase(Trim(CmbLocation.Text))
        Dim location = Trim(CmbLocation.Text)
        If location = "" Then
            Exit Sub
        Else
            _connection.Open()
            Dim cmdText As String = "Select LocationName from LocationMaster where LocationName = @LocationName"
            Dim cmd As SqlCeCommand = New SqlCeCommand(cmdText, _connection)
            cmd.Parameters.AddWithValue("LocationName", location)
            ' In both branches the reader and _connection are closed before any message box
            ' appears, so the shared connection is not left open while the user decides.
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If reader.Read Then
                reader.Close()
                _connection.Close()
                Exit Sub
            Else
                reader.Close()
                _connection.Close()
                If MessageBox.Show(String.Format("You entered a new location/rack name '{0}' which does not exist in database. Do you like to save this location name?", location), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    CmbLocation.Text = ""
                    Exit Sub
                End If
            End If

            If UserRights.IsAllowed("item_master", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim cmdInsert As String = String.Empty
            cmdInsert += "INSERT INTO LocationMaster (LocationName, CreatedBy, CreatedOn) "
            cmdInsert += "VALUES (@LocationName, @CreatedBy, @CreatedOn)"

            Using SQLConn As New SqlCeConnection(ConnectionString)
                SQLConn.Open()
                Dim cmdTrans As SqlCeTransaction = SQLConn.BeginTransaction()

                Using SQLCmd As New SqlCeCommand
                    SQLCmd.Transaction = cmdTrans
                    SQLCmd.Connection = SQLConn
                    SQLCmd.CommandType = CommandType.Text
                    SQLCmd.CommandText = cmdInsert

                    With SQLCmd
                        .Parameters.AddWithValue("@LocationName", location)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' CreatedOn is bound as DateTime explicitly, and Now records local time.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        SQLCmd.ExecuteNonQuery()
                        cmdTrans.Commit(CommitMode.Immediate)
                        SQLConn.Close()
                        MessageBox.Show(String.Format("Location '{0}' Added Successfully!!", location), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Location '{0}' added successfully", location), "User", "Product Save Location")
                        ' FillLocationRack reloads the list, and the location text is then set
                        ' again so the new name stays selected.
                        Call FillLocationRack()
                        CmbLocation.Text = location
                    Catch ex As Exception
                        ' A failed rollback is logged and ends the handler. Otherwise the original
                        ' insert error is shown and logged with its first 250 characters.
                        Try
                            cmdTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Product Save Loc RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save Loc")
                    End Try
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The unit dialog works from the primary unit and sale price, so both must be filled before it
    ''' opens. The second-unit fields are handed in and copied back only when it returns OK. Focus
    ''' returns to the unit box in either case.
    ''' </summary>
    Private Sub OpenUnitDialog(sender As Object, e As EventArgs) Handles MultiUnitLabel.Click
        If Trim(Cmbuom.Text) = "" OrElse Trim(SalePriceBox.Text) = "" Then
            MessageBox.Show("Please select primary unit and enter sale price first!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim itemFNSet As New UnitSettingsForm

        itemFNSet._baseUnitName = Cmbuom.Text
        itemFNSet._basePrice = Trim(SalePriceBox.Text)
        itemFNSet._unitName = _secondUnit
        itemFNSet._conversionFactorText = _conversionFactor
        itemFNSet._priceMode = _secondUnitPriceType
        itemFNSet._priceValue = _secondUnitPriceValue
        itemFNSet._minSalePrice = _secondUnitMinSalePrice
        itemFNSet._mrp = _secondUnitMrp
        itemFNSet._defaultUnitName = _defaultSaleUnit

        If itemFNSet.ShowDialog() = DialogResult.OK Then
            _secondUnit = itemFNSet._unitName
            _conversionFactor = itemFNSet._conversionFactorText
            _secondUnitPriceType = itemFNSet._priceMode
            _secondUnitPriceValue = itemFNSet._priceValue
            _secondUnitMinSalePrice = itemFNSet._minSalePrice
            _secondUnitMrp = itemFNSet._mrp
            _defaultSaleUnit = itemFNSet._defaultUnitName
        End If
        Cmbuom.Focus()
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace get through. Text pasted into the box is not
    ''' filtered by this handler.
    ''' </summary>
    Private Sub AllowNumericKeys(sender As Object, e As KeyPressEventArgs) Handles WarrantyTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the form, sender and event arguments to NumericTypes.Execute together with a fixed
    ''' numeric argument. All handling on leaving the warranty box happens inside that call.
    ''' </summary>
    Private Sub ForwardFormEvent(sender As Object, e As EventArgs) Handles WarrantyTextBox.Leave
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
End Class
