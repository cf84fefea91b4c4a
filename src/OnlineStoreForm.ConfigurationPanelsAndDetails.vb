' Drives the store management screen: it switches between the four main section panels and the
' configuration sub-panels, lets the user pick or remove the logo and banner images, loads the
' single OnlineStore record into the configuration controls, and tidies text as the user leaves a
' field. Each section handler hides the other panels, shows its own panel and highlights its link
' in teal with underline while greying the rest. Opening the configuration section always lands on
' the store information sub-panel. Image picks set _logoChanged or _bannerChanged.
' LoadStoreDetails opens the shared _connection itself and closes it before returning.
Imports System.Data.SqlServerCe
Imports System.IO

Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' Shows the discount coupons section with a cleared keyword and the first filter entry, then
    ''' runs one coupon search so the list matches that reset state.
    ''' </summary>
    Private Sub ShowPanelOne(sender As Object, e As EventArgs) Handles DiscountCouponsLink.Click
        ' Every link font is built from StoreItemsLink's font, so all links share one family and
        ' size and differ only in underline versus regular style.
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        DiscountCouponsLink.ForeColor = Color.Teal
        DiscountCouponsLink.Font = newFont1
        OnlineOrdersLink.ForeColor = Color.Gray
        OnlineOrdersLink.Font = newFont2
        StoreConfigLink.ForeColor = Color.Gray
        StoreConfigLink.Font = newFont2
        StoreItemsLink.ForeColor = Color.Gray
        StoreItemsLink.Font = newFont2
        ConfigurationPanel.Visible = False
        OnlineOrdersPanel.Visible = False
        StoreItemsPanel.Visible = False
        DiscountCouponsPanel.Dock = DockStyle.Fill
        DiscountCouponsPanel.Visible = True
        ' The filter handler is detached while the controls are reset, so setting SelectedIndex
        ' does not trigger ReloadAndFocusSearch as well as the explicit SearchCoupons call below.
        RemoveHandler CouponFilterCombo.SelectedIndexChanged, AddressOf ReloadAndFocusSearch
        CouponKeywordTextBox.Text = String.Empty
        ' SelectedIndex 0 needs the combo to hold at least one item; on an empty list this
        ' assignment throws ArgumentOutOfRangeException.
        CouponFilterCombo.SelectedIndex = 0
        ' Reattached after the reset, so user changes to the filter once again reload the results.
        AddHandler CouponFilterCombo.SelectedIndexChanged, AddressOf ReloadAndFocusSearch
        SearchCoupons()
    End Sub

    ''' <summary>
    ''' Shows the configuration section. It always resets to the store information sub-panel,
    ''' whichever sub-panel was open before.
    ''' </summary>
    Private Sub ShowPanelTwo(sender As Object, e As EventArgs) Handles StoreConfigLink.Click
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        StoreConfigLink.ForeColor = Color.Teal
        StoreConfigLink.Font = newFont1
        StoreItemsLink.ForeColor = Color.Gray
        StoreItemsLink.Font = newFont2
        OnlineOrdersLink.ForeColor = Color.Gray
        OnlineOrdersLink.Font = newFont2
        DiscountCouponsLink.ForeColor = Color.Gray
        DiscountCouponsLink.Font = newFont2
        StoreItemsPanel.Visible = False
        OnlineOrdersPanel.Visible = False
        DiscountCouponsPanel.Visible = False
        ConfigurationPanel.Dock = DockStyle.Fill
        ConfigurationPanel.Visible = True
        ShowSubPanelOne()
    End Sub

    Private Sub OnStoreInfoLinkClick(sender As Object, e As EventArgs) Handles ConfigStoreInfoLink.Click
        ShowSubPanelOne()
    End Sub

    ''' <summary>
    ''' Shared by the configuration section handler and the store information link. It hides the
    ''' other three sub-panels and gives the store information link the active teal, underlined
    ''' look.
    ''' </summary>
    Private Sub ShowSubPanelOne()
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        SeoPanel.Visible = False
        StoreSettingsPanel.Visible = False
        StoreLiveSettingsPanel.Visible = False
        ConfigStoreInfoLink.ForeColor = Color.Teal
        ConfigStoreInfoLink.Font = newFont1
        ConfigSeoLink.ForeColor = Color.Gray
        ConfigSeoLink.Font = newFont2
        ConfigSettingsLink.ForeColor = Color.Gray
        ConfigSettingsLink.Font = newFont2
        ' All four sub-panels are placed at point (1, 56) with height 500, so they occupy the same
        ' slot below the sub-links. Hiding the other three first means only one is visible.
        StoreInformationPanel.Location = New System.Drawing.Point(1, 56)
        StoreInformationPanel.Height = 500
        StoreInformationPanel.Visible = True
    End Sub

    Private Sub ShowSubPanelTwo(sender As Object, e As EventArgs) Handles ConfigSeoLink.Click
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        StoreInformationPanel.Visible = False
        StoreSettingsPanel.Visible = False
        StoreLiveSettingsPanel.Visible = False
        ConfigSeoLink.ForeColor = Color.Teal
        ConfigSeoLink.Font = newFont1
        ConfigStoreInfoLink.ForeColor = Color.Gray
        ConfigStoreInfoLink.Font = newFont2
        ConfigSettingsLink.ForeColor = Color.Gray
        ConfigSettingsLink.Font = newFont2
        SeoPanel.Location = New System.Drawing.Point(1, 56)
        SeoPanel.Height = 500
        SeoPanel.Visible = True
    End Sub

    Private Sub ShowSubPanelThree(sender As Object, e As EventArgs) Handles ConfigSettingsLink.Click
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        StoreInformationPanel.Visible = False
        SeoPanel.Visible = False
        StoreLiveSettingsPanel.Visible = False
        ConfigSettingsLink.ForeColor = Color.Teal
        ConfigSettingsLink.Font = newFont1
        ConfigStoreInfoLink.ForeColor = Color.Gray
        ConfigStoreInfoLink.Font = newFont2
        ConfigSeoLink.ForeColor = Color.Gray
        ConfigSeoLink.Font = newFont2
        StoreSettingsPanel.Location = New System.Drawing.Point(1, 56)
        StoreSettingsPanel.Height = 500
        StoreSettingsPanel.Visible = True
    End Sub

    ''' <summary>
    ''' Opened from PictureBox1 rather than a text link. It shows StoreLiveSettingsPanel and colours
    ''' the settings link teal but leaves it in the regular font, where the other sub-panel handlers
    ''' underline the active link.
    ''' </summary>
    Private Sub ShowSubPanelFour(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim baseFont = StoreItemsLink.Font
        Dim newFont1 = New Font(baseFont, FontStyle.Underline)
        Dim newFont2 = New Font(baseFont, FontStyle.Regular)
        StoreInformationPanel.Visible = False
        SeoPanel.Visible = False
        StoreSettingsPanel.Visible = False
        ConfigSettingsLink.ForeColor = Color.Teal
        ConfigSettingsLink.Font = newFont2
        ConfigStoreInfoLink.ForeColor = Color.Gray
        ConfigStoreInfoLink.Font = newFont2
        ConfigSeoLink.ForeColor = Color.Gray
        ConfigSeoLink.Font = newFont2
        StoreLiveSettingsPanel.Location = New System.Drawing.Point(1, 56)
        StoreLiveSettingsPanel.Height = 500
        StoreLiveSettingsPanel.Visible = True
    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource, so the binding uses the State and
    ''' StateName columns from the start. Clearing Text afterwards leaves no state shown until
    ''' LoadStoreDetails writes the stored State value into Text.
    ''' </summary>
    Private Sub LoadStateList()
        StoreStateComboBox.ValueMember = "State"
        StoreStateComboBox.DisplayMember = "StateName"
        StoreStateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StoreStateComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Lets the user choose a logo file, asks for confirmation when the image is small, and shows a
    ''' resized copy. The resized copy replaces and disposes any previous background image.
    ''' </summary>
    Private Sub BrowseLogoImage(sender As Object, e As EventArgs) Handles SelectLogoButton.Click

        Dim fdialog As New OpenFileDialog()

        fdialog.Filter = "Image Files|*.jpeg;*.jpg;*.png;*.bmp"

        If fdialog.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            Try

                Dim bmp As New Bitmap(fdialog.FileName)
                ' bmpFile keeps a reference to the bitmap loaded from the file, because bmp is
                ' reassigned to the scaled result below and the original must still be disposed.
                Dim bmpFile As Bitmap = bmp

                ' The warning fires when either side is under 1000 pixels. For example, 1200x800
                ' asks because the height is below 1000. Answering No disposes the loaded bitmap
                ' and leaves the current logo unchanged.
                If bmp.Width < 1000 OrElse bmp.Height < 1000 Then
                    If MessageBox.Show(String.Format("Are you sure to update low resolution logo image?" + System.Environment.NewLine + System.Environment.NewLine + "Minimum Recommended Resolution : 1000x1000 pixels" + System.Environment.NewLine + System.Environment.NewLine + "Higher quality images results in better customer retention and more conversions.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        bmp.Dispose()
                        Exit Sub
                    End If
                End If

                Dim bmp2 As Bitmap

                Cursor = Cursors.WaitCursor

                ' Only the width and height of the scaled result are used: they become the target
                ' size for the resize below.
                bmp = AppUtilities.ScaleImageProportionally(bmp, 150, 600)

                ' The file is opened again and resized straight from its original pixels to the
                ' scaled dimensions. The displayed bitmap is therefore a new object, independent
                ' of the file.
                Using bmpSource As New Bitmap(fdialog.FileName)
                    bmp2 = AppUtilities.ResizeImageToSize(bmpSource, bmp.Width, bmp.Height)
                End Using
                bmp.Dispose()
                ' Disposing the bitmap loaded from the file releases GDI+'s hold on that file.
                bmpFile.Dispose()

                ' The old background image is disposed before the new one is assigned, so its GDI+
                ' resources are freed at once.
                If Not IsNothing(LogoPictureBox.BackgroundImage) Then
                    LogoPictureBox.BackgroundImage.Dispose()
                End If
                LogoPictureBox.BackgroundImage = bmp2
                LogoPictureBox.Visible = True
                NoLogoLabel.Visible = False
                _logoChanged = True
                Cursor = Cursors.Default
            Catch
                Cursor = Cursors.Default
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The placeholder image is assigned but the picture box is hidden and the no-logo label shown.
    ''' _logoChanged is still set, so removing the logo counts as a change just as picking a new one
    ''' does.
    ''' </summary>
    Private Sub ResetLogoImage(sender As Object, e As EventArgs) Handles RemoveLogoButton.Click
        LogoPictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        LogoPictureBox.Visible = False
        NoLogoLabel.Visible = True
        _logoChanged = True
    End Sub

    ''' <summary>
    ''' Same flow as the logo picker, with different numbers: the warning fires below 2000 wide or
    ''' 1000 high, and the scaling call gets 1000 and 2000. For example, a 1920x1080 image asks for
    ''' confirmation because its width is under 2000.
    ''' </summary>
    Private Sub BrowseBannerImage(sender As Object, e As EventArgs) Handles SelectBannerButton.Click

        Dim fdialog As New OpenFileDialog()

        fdialog.Filter = "Image Files|*.jpeg;*.jpg;*.png;*.bmp"

        If fdialog.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            Try

                Dim bmp As New Bitmap(fdialog.FileName)
                Dim bmpFile As Bitmap = bmp

                If bmp.Width < 2000 OrElse bmp.Height < 1000 Then
                    If MessageBox.Show(String.Format("Are you sure to update low resolution banner image?" + System.Environment.NewLine + System.Environment.NewLine + "Minimum Recommended Resolution : 2000x1000 pixels" + System.Environment.NewLine + System.Environment.NewLine + "Higher quality images results in better customer retention and more conversions.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        bmp.Dispose()
                        Exit Sub
                    End If
                End If

                Dim bmp2 As Bitmap

                Cursor = Cursors.WaitCursor

                ' As with the logo, only the size of this scaled bitmap is used; the pixels come
                ' from the fresh copy of the file opened below.
                bmp = AppUtilities.ScaleImageProportionally(bmp, 1000, 2000)
                Using bmpSource As New Bitmap(fdialog.FileName)
                    bmp2 = AppUtilities.ResizeImageToSize(bmpSource, bmp.Width, bmp.Height)
                End Using
                bmp.Dispose()
                bmpFile.Dispose()

                If Not IsNothing(BannerPictureBox.BackgroundImage) Then
                    BannerPictureBox.BackgroundImage.Dispose()
                End If
                BannerPictureBox.BackgroundImage = bmp2
                BannerPictureBox.Visible = True
                NoBannerLabel.Visible = False
                _bannerChanged = True
                Cursor = Cursors.Default
            Catch
                Cursor = Cursors.Default
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ResetLogoImage for the banner: placeholder assigned, picture box hidden, label
    ''' shown, and _bannerChanged set.
    ''' </summary>
    Private Sub ResetBannerImage(sender As Object, e As EventArgs) Handles RemoveBannerButton.Click
        BannerPictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        BannerPictureBox.Visible = False
        NoBannerLabel.Visible = True
        _bannerChanged = True
    End Sub

    ''' <summary>
    ''' Fills the store information, SEO, policy and image controls from the first OnlineStore row
    ''' and sets the URL, id and plan fields. If the table has no rows, the controls keep whatever
    ''' they held.
    ''' </summary>
    Private Sub LoadStoreDetails()
        ' Open throws if _connection is already open, so callers must not hold it open when
        ' calling this.
        _connection.Open()
        Dim cmd As String
        cmd = "Select * from OnlineStore"
        Dim dr As SqlCeDataReader = New SqlCeCommand(cmd, _connection).ExecuteReader()
        Try
        If dr.Read Then

            ' Each column is checked for DBNull before use, so a null column leaves the matching
            ' control or field at its previous value.
            If dr("BusinessName") IsNot DBNull.Value Then
                BusinessNameLabel.Text = dr("BusinessName").ToString()
                StoreNameTextBox.Text = dr("BusinessName").ToString()
                _businessName = StoreNameTextBox.Text
            End If
            ' _storeUrl starts as the fixed shop address followed by StoreName. A non-empty
            ' DomainName, checked afterwards, replaces it entirely. For example, StoreName "abc"
            ' with an empty DomainName gives the shop address plus "abc", while DomainName
            ' "abc.com" gives "abc.com".
            If dr("StoreName") IsNot DBNull.Value Then
                _storeUrl = dr("StoreName").ToString()
                ' The window title is set to fixed text whenever StoreName is present; the stored
                ' name is not part of it.
                Me.Text = "Online Store Control Center"
                _storeUrl = "https://shopsite.example/shop/" & _storeUrl
            End If

            If dr("DomainName") IsNot DBNull.Value Then
                _domainName = dr("DomainName").ToString()

                If _domainName <> String.Empty Then _storeUrl = _domainName

            End If

            If dr("StoreId") IsNot DBNull.Value Then
                StoreId = dr("StoreId").ToString()
                StoreIdLabel.Text = "STORE ID : " & StoreId
            End If

            If dr("GSTIN") IsNot DBNull.Value Then
                StoreGstinTextBox.Text = dr("GSTIN").ToString()
            End If
            If dr("Address") IsNot DBNull.Value Then
                StoreAddressTextBox.Text = dr("Address").ToString()
            End If
            If dr("City") IsNot DBNull.Value Then
                StoreCityTextBox.Text = dr("City").ToString()
            End If
            If dr("State") IsNot DBNull.Value Then
                ' Setting Text on the bound state combo looks for an item whose displayed text
                ' matches the stored value.
                StoreStateComboBox.Text = dr("State").ToString()
            End If
            If dr("Country") IsNot DBNull.Value Then
                StoreCountryTextBox.Text = dr("Country").ToString()
            End If
            If dr("PinCode") IsNot DBNull.Value Then
                StorePinTextBox.Text = dr("PinCode").ToString()
            End If
            If dr("PhoneNo") IsNot DBNull.Value Then
                StoreContactTextBox.Text = dr("PhoneNo").ToString()
            End If
            If dr("EmailId") IsNot DBNull.Value Then
                StoreEmailTextBox.Text = dr("EmailId").ToString
            End If
            If dr("FBLink") IsNot DBNull.Value Then
                StoreFacebookTextBox.Text = dr("FBLink").ToString
            End If
            If dr("InstagramLink") IsNot DBNull.Value Then
                InstagramTextBox.Text = dr("InstagramLink").ToString
            End If
            If dr("TwitterLink") IsNot DBNull.Value Then
                TwitterTextBox.Text = dr("TwitterLink").ToString
            End If
            If dr("YoutubeLink") IsNot DBNull.Value Then
                YouTubeTextBox.Text = dr("YoutubeLink").ToString
            End If

            If dr("SEOTitle") IsNot DBNull.Value Then
                SeoTitleTextBox.Text = dr("SEOTitle").ToString
            End If
            If dr("SEOKeyword") IsNot DBNull.Value Then
                SeoKeywordsTextBox.Text = dr("SEOKeyword").ToString
            End If
            If dr("SEODescription") IsNot DBNull.Value Then
                SeoDescriptionTextBox.Text = dr("SEODescription").ToString
            End If
            If dr("AboutUs") IsNot DBNull.Value Then
                AboutRichText.RtfText = dr("AboutUs").ToString
            End If
            ' The value is tested late-bound as a Boolean. _bannerFlagA, _hasPaidPlan and
            ' _hasPremiumPlan each keep their earlier value when their column is null.
            If dr("isDomainActive") IsNot DBNull.Value Then
                If dr("isDomainActive") Then
                    _bannerFlagA = True
                Else
                    _bannerFlagA = False
                End If
            End If

            If dr("isGatewayActive") IsNot DBNull.Value Then
                If dr("isGatewayActive") Then
                    _hasPaidPlan = True
                Else
                    _hasPaidPlan = False
                End If
            End If

            If dr("isAppActive") IsNot DBNull.Value Then
                If dr("isAppActive") Then
                    _hasPremiumPlan = True
                Else
                    _hasPremiumPlan = False
                End If
            End If

            ' The four policy blocks all depend on _bannerFlagA. When it is true, the stored text
            ' is loaded into the editor and the editor is shown. When it is false, the upgrade
            ' label is shown, the editor is hidden and the column is not read.
            If _bannerFlagA Then
                If dr("TermsConditions") IsNot DBNull.Value Then
                    TermsRichText.RtfText = dr("TermsConditions").ToString
                End If
                UpgradeTermsLabel.Visible = False
                TermsRichText.Visible = True
            Else
                UpgradeTermsLabel.Visible = True
                TermsRichText.Visible = False
            End If

            If _bannerFlagA Then
                If dr("RefundPolicy") IsNot DBNull.Value Then
                    RefundPolicyRichText.RtfText = dr("RefundPolicy").ToString
                End If
                UpgradeRefundLabel.Visible = False
                RefundPolicyRichText.Visible = True
            Else
                UpgradeRefundLabel.Visible = True
                RefundPolicyRichText.Visible = False
            End If


            If _bannerFlagA Then
                If dr("PrivacyPolicy") IsNot DBNull.Value Then
                    PrivacyRichText.RtfText = dr("PrivacyPolicy").ToString
                End If
                UpgradePrivacyLabel.Visible = False
                PrivacyRichText.Visible = True
            Else
                UpgradePrivacyLabel.Visible = True
                PrivacyRichText.Visible = False
            End If

            If _bannerFlagA Then
                If dr("ShippingPolicy") IsNot DBNull.Value Then
                    ShippingPolicyEditor.RtfText = dr("ShippingPolicy").ToString
                End If
                UpgradeShippingLabel.Visible = False
                ShippingPolicyEditor.Visible = True
            Else
                UpgradeShippingLabel.Visible = True
                ShippingPolicyEditor.Visible = False
            End If

            ' Logo bytes are decoded into an image. A stored value that fails to decode falls to
            ' the Catch, which shows the no-logo label instead of raising an error.
            If dr("StoreLogo") IsNot DBNull.Value Then
                Dim arrImage As Byte()
                arrImage = dr("StoreLogo")
                If arrImage IsNot Nothing Then
                    Using ms As MemoryStream = New MemoryStream(arrImage, 0, arrImage.Length)
                        Try
                            ms.Write(arrImage, 0, arrImage.Length)
                            ' Image.FromStream needs its stream to stay open, and ms is disposed
                            ' at End Using. Copying the result into a new Bitmap gives the picture
                            ' box an image that no longer depends on the stream.
                            Dim bUpdatedBmp As Bitmap = New Bitmap(Image.FromStream(ms, True))
                            LogoPictureBox.BackgroundImage = bUpdatedBmp
                            LogoPictureBox.Visible = True
                            NoLogoLabel.Visible = False
                        Catch ex As Exception
                            NoLogoLabel.Visible = True
                            LogoPictureBox.Visible = False
                        End Try
                    End Using
                End If
            Else
                NoLogoLabel.Visible = True
                LogoPictureBox.Visible = False
            End If

            ' Same decoding path as the logo, applied to the banner bytes and controls.
            If dr("StoreBanner") IsNot DBNull.Value Then
                Dim arrImage As Byte() = dr("StoreBanner")

                If arrImage IsNot Nothing Then
                    Using ms As MemoryStream = New MemoryStream(arrImage, 0, arrImage.Length)
                        Try
                            ms.Write(arrImage, 0, arrImage.Length)
                            Dim bUpdatedBmp As Bitmap = New Bitmap(Image.FromStream(ms, True))
                            BannerPictureBox.BackgroundImage = bUpdatedBmp
                            BannerPictureBox.Visible = True
                            NoBannerLabel.Visible = False
                        Catch ex As Exception
                            NoBannerLabel.Visible = True
                            BannerPictureBox.Visible = False
                        End Try
                    End Using
                End If
            Else
                NoBannerLabel.Visible = True
                BannerPictureBox.Visible = False
            End If

        End If
        Finally
            ' Runs whether or not reading succeeded, so the reader and connection are closed even
            ' when a column lookup or conversion throws.
            dr.Close()
            _connection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' On leaving the field, the GSTIN is trimmed and upper-cased so stored identifiers have one
    ''' consistent case.
    ''' </summary>
    Private Sub UpperCaseGstin(sender As Object, e As EventArgs) Handles StoreGstinTextBox.Leave
        StoreGstinTextBox.Text = Trim(StoreGstinTextBox.Text).ToUpper()
    End Sub

    ''' <summary>
    ''' Emails are trimmed and lower-cased on leaving the field.
    ''' </summary>
    Private Sub LowerCaseEmail(sender As Object, e As EventArgs) Handles StoreEmailTextBox.Leave
        StoreEmailTextBox.Text = Trim(StoreEmailTextBox.Text).ToLower()
    End Sub

    ''' <summary>
    ''' City names are trimmed and passed through AppUtilities.ToTitleCase when focus leaves the
    ''' box.
    ''' </summary>
    Private Sub FormatCity(sender As Object, e As EventArgs) Handles StoreCityTextBox.Leave
        StoreCityTextBox.Text = AppUtilities.ToTitleCase(Trim(StoreCityTextBox.Text))
    End Sub

    ''' <summary>
    ''' Setting Handled drops any typed character that is neither numeric nor a control key, so
    ''' Backspace still works. Char.IsNumber accepts any Unicode numeric character, not only ASCII
    ''' 0-9.
    ''' </summary>
    Private Sub RestrictPhoneInput(sender As Object, e As KeyPressEventArgs) Handles StoreContactTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same digit-and-control-key rule as the phone box, applied to the PIN code.
    ''' </summary>
    Private Sub RestrictPincodeInput(sender As Object, e As KeyPressEventArgs) Handles StorePinTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub


End Class
