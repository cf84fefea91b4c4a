' Saves three groups of online-store settings from this form into the OnlineStore table: contact
' and address details with logo and banner images, social media and SEO fields, and the five
' policy pages. Each group has its own handler, and each handler runs in the same order. It
' refuses while _syncInProgress is True, checks the "online_store_settings" Add right, validates
' where needed, asks for confirmation, then opens the shared _connection, runs one UPDATE inside a
' transaction, commits or rolls back, and closes. A successful save writes Sync = True into the
' row, sets DataChanged and shows SyncPendingLabel. The smaller handlers copy or open _storeUrl,
' start a sync, filter key presses to digits and rewrite map embed code.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order and any failure exits before the connection is opened: sync
    ''' lock, user right, required fields, state, then optional warnings for GSTIN, pin code and
    ''' email, then the final confirmation. Only after all of them are values normalised, images
    ''' encoded and the UPDATE built.
    ''' </summary>
    Private Sub SaveStoreInfo(ByVal sender As Object, ByVal e As EventArgs) Handles StoreInfoSaveButton.Click
        ' Both arrays stay Nothing unless the matching image is present and was changed since the
        ' last save; they are read only in the branches where that same condition holds.
        Dim logo, banner As Byte()
        ' Saving is refused while a sync is running, so the OnlineStore row is not rewritten while
        ' that sync is using it.
        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_settings", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Name, address, city, state, pin, contact and email are required; GSTIN and country are
        ' not. When any required field is blank, every icon is set separately, so all missing
        ' fields are flagged in one pass rather than only the first one.
        If Trim(StoreNameTextBox.Text) = "" Or Trim(StoreAddressTextBox.Text) = "" Or Trim(StoreCityTextBox.Text) = "" Or Trim(StoreStateComboBox.Text) = "" Or Trim(StorePinTextBox.Text) = "" Or Trim(StoreContactTextBox.Text) = "" Or Trim(StoreEmailTextBox.Text) = "" Then
            If Trim(StoreNameTextBox.Text) = "" Then
                StoreNameErrorIcon.Visible = True
            Else
                StoreNameErrorIcon.Visible = False
            End If
            If Trim(StoreAddressTextBox.Text) = "" Then
                StoreAddressErrorIcon.Visible = True
            Else
                StoreAddressErrorIcon.Visible = False
            End If
            If Trim(StoreCityTextBox.Text) = "" Then
                StoreCityErrorIcon.Visible = True
            Else
                StoreCityErrorIcon.Visible = False
            End If
            If Trim(StoreStateComboBox.Text) = "" Then
                StoreStateErrorIcon.Visible = True
            Else
                StoreStateErrorIcon.Visible = False
            End If
            If Trim(StoreContactTextBox.Text) = "" Then
                StoreContactErrorIcon.Visible = True
            Else
                StoreContactErrorIcon.Visible = False
            End If
            If Trim(StoreEmailTextBox.Text) = "" Then
                StoreEmailErrorIcon.Visible = True
            Else
                StoreEmailErrorIcon.Visible = False
            End If
            If Trim(StorePinTextBox.Text) = "" Then
                StorePinErrorIcon.Visible = True
            Else
                StorePinErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' All icons are cleared once every required field is filled, so flags left by an
            ' earlier failed attempt disappear.
            StoreNameErrorIcon.Visible = False
            StoreAddressErrorIcon.Visible = False
            StoreCityErrorIcon.Visible = False
            StoreStateErrorIcon.Visible = False
            StorePinErrorIcon.Visible = False
            StoreEmailErrorIcon.Visible = False
            StoreContactErrorIcon.Visible = False
        End If

        ' The state must match a list entry, so free text typed into the combo box is rejected.
        ' FindStringExact ignores case and returns -1 when nothing matches.
        If Trim(StoreStateComboBox.Text) <> "" Then
            If StoreStateComboBox.FindStringExact(StoreStateComboBox.Text) < 0 Then
                StoreStateErrorIcon.Visible = True
                MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StoreStateComboBox.Focus()
                Exit Sub
            Else
                StoreStateErrorIcon.Visible = False
            End If
        End If

        ' An invalid GSTIN only produces a warning, and the user may save it anyway. The pin code
        ' and email checks below work the same way.
        If Trim(StoreGstinTextBox.Text) <> "" Then
            If AppUtilities.IsValidGstin(Trim(StoreGstinTextBox.Text)) = False Then
                If MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' The pin code is required above, so this guard always passes here and only the format
        ' check can stop the save.
        If Trim(StorePinTextBox.Text) <> "" Then
            If AppUtilities.IsValidPinCode(Trim(StorePinTextBox.Text)) = False Then
                If MessageBox.Show("Pin code entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        If Trim(StoreEmailTextBox.Text) <> "" Then
            If AppUtilities.IsValidEmail(Trim(StoreEmailTextBox.Text)) = False Then
                If MessageBox.Show("Email address entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        If MessageBox.Show("Are you sure to update store information?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim storeName, address, gstin, city, state, stateCode, country, phone, email As String
        ' Names are title-cased and the email is lower-cased before storing. Address, phone, pin
        ' and GSTIN are kept as typed apart from trimming.
        storeName = AppUtilities.ToTitleCase(Trim(StoreNameTextBox.Text))
        address = Trim(StoreAddressTextBox.Text)
        gstin = Trim(StoreGstinTextBox.Text)
        city = AppUtilities.ToTitleCase(Trim(StoreCityTextBox.Text))
        state = StoreStateComboBox.Text
        ' The short state code is derived from the chosen state name and stored next to it, so
        ' both columns change together.
        stateCode = BillingData.GetStateShortCode(state)
        country = AppUtilities.ToTitleCase(Trim(StoreCountryTextBox.Text))
        phone = Trim(StoreContactTextBox.Text)
        email = Trim(StoreEmailTextBox.Text).ToLower()
        Dim pinCode As String = Trim(StorePinTextBox.Text)
        Dim query As String
        Dim transaction As SqlCeTransaction
        ' The logo is re-encoded from whatever the picture box currently shows, as JPEG at quality
        ' 90, whatever its source format was. For example, a chosen PNG logo is stored as JPEG
        ' bytes. If NoLogoLabel is visible the logo was removed, so there is nothing to encode.
        If NoLogoLabel.Visible = False And _logoChanged = True Then
            Dim m1 As MemoryStream = New MemoryStream()
            Dim jgpInfo As ImageCodecInfo = DatabaseChecks.GetImageCodecByMimeType("image/jpeg")
            Dim myEncoderParameters As EncoderParameters = New EncoderParameters(1)
            myEncoderParameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 90L)
            LogoPictureBox.BackgroundImage.Save(m1, jgpInfo, myEncoderParameters)
            logo = m1.ToArray()
        End If

        ' The banner follows the same rule as the logo: it is encoded to JPEG at quality 90 only
        ' when present and changed.
        If NoBannerLabel.Visible = False And _bannerChanged = True Then
            Dim m2 As MemoryStream = New MemoryStream()
            Dim jgpInfo As ImageCodecInfo = DatabaseChecks.GetImageCodecByMimeType("image/jpeg")
            Dim myEncoderParameters As EncoderParameters = New EncoderParameters(1)
            myEncoderParameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 90L)
            BannerPictureBox.BackgroundImage.Save(m2, jgpInfo, myEncoderParameters)
            banner = m2.ToArray()
        End If

        query = String.Empty
        ' The connection is opened only after all validation, and each exit path of this method
        ' below closes it again.
        _connection.Open()
        transaction = _connection.BeginTransaction()

        ' The UPDATE has no WHERE clause, so it applies to every row in OnlineStore. Sync = True
        ' marks the saved data as not yet uploaded.
        query = "Update OnlineStore set Sync = @Sync, BusinessName = @BusinessName, Address = @Address, City = @City, State = @State, PinCode = @PinCode, Country = @Country, EmailId = @EmailId, PhoneNo = @PhoneNo, GSTIN = @GSTIN, StateCode = @StateCode"
        ' An image is written only when one was chosen or removed since the last save; otherwise
        ' the stored image and its pending upload flag stay as they are.
        If _logoChanged Then query &= ", StoreLogo = @StoreLogo, LogoUpdated = @LogoUpdated"
        If _bannerChanged Then query &= ", StoreBanner = @StoreBanner, BannerUpdated = @BannerUpdated"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("@BusinessName", storeName)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@City", city)
                .Parameters.AddWithValue("@State", state)
                .Parameters.AddWithValue("@StateCode", stateCode)
                .Parameters.AddWithValue("@Country", country)
                .Parameters.AddWithValue("@PinCode", pinCode)
                .Parameters.AddWithValue("@PhoneNo", phone)
                .Parameters.AddWithValue("@EmailId", email)
                .Parameters.AddWithValue("@GSTIN", gstin)
                ' When the image was removed (NoLogoLabel visible), DBNull clears the column,
                ' which is then written because _logoChanged is set. When it was replaced, the new
                ' bytes are sent. Otherwise a DBNull parameter is added but the query never
                ' references it. In the AddWithValue call the enum is only the initial value, and
                ' .Value replaces it with DBNull.
                If NoLogoLabel.Visible = True Then
                    .Parameters.AddWithValue("@StoreLogo", SqlDbType.Image).Value = DBNull.Value
                Else
                    If _logoChanged = True Then
                        .Parameters.AddWithValue("@StoreLogo", logo)
                    Else
                        .Parameters.AddWithValue("@StoreLogo", SqlDbType.Image).Value = DBNull.Value
                    End If
                End If
                ' The banner parameter is chosen by the same three cases as the logo.
                If NoBannerLabel.Visible = True Then
                    .Parameters.AddWithValue("@StoreBanner", SqlDbType.Image).Value = DBNull.Value
                Else
                    If _bannerChanged = True Then
                        .Parameters.AddWithValue("@StoreBanner", banner)
                    Else
                        .Parameters.AddWithValue("@StoreBanner", SqlDbType.Image).Value = DBNull.Value
                    End If
                End If
                ' The flags are stored exactly as they stand before the reset below. They reach
                ' the row only when the matching image clause was appended, so an untouched image
                ' keeps its earlier pending flag.
                .Parameters.AddWithValue("@LogoUpdated", _logoChanged)
                .Parameters.AddWithValue("@BannerUpdated", _bannerChanged)
                .Parameters.AddWithValue("@Sync", True)
                ' On a failed UPDATE the transaction is rolled back. If the rollback itself
                ' throws, that error is logged instead, the connection is still closed and the
                ' user sees the same message. Only the first 250 characters of the exception text
                ' are logged.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Store Info Save 1 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Store Info Save")
                    Exit Sub
                End Try
            End With
        End Using
        ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file
        ' before Commit returns.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        ' The change flags are reset only after a successful commit, so a failed save leaves them
        ' set and the next attempt writes the images again.
        _bannerChanged = False
        _logoChanged = False
        DataChanged = True
        SyncPendingLabel.Visible = True
        MessageBox.Show("Store Information Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Store information saved successfully", "User", "Store Info Save")
        ' The form is refreshed through LoadStoreDetails, so the fields show the stored,
        ' normalised values.
        LoadStoreDetails()
    End Sub

    ''' <summary>
    ''' Unlike the store-info save, this one has no field validation. Every value, empty ones
    ''' included, is written as a trimmed string, so a cleared link becomes an empty string, not
    ''' NULL.
    ''' </summary>
    Private Sub SaveSocialMediaAndSeo(ByVal sender As Object, ByVal e As EventArgs) Handles StoreSeoButton.Click
        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_settings", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The confirmation comes after the sync and rights checks, so a user without rights is
        ' never asked.
        If MessageBox.Show("Are you sure to update social media and SEO information?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim facebook, instagram, twitter, youtube, seoTitle, seoKeyword, seoDescription As String
        facebook = Trim(StoreFacebookTextBox.Text)
        instagram = Trim(InstagramTextBox.Text)
        twitter = Trim(TwitterTextBox.Text)
        youtube = Trim(YouTubeTextBox.Text)
        seoTitle = Trim(SeoTitleTextBox.Text)
        seoKeyword = Trim(SeoKeywordsTextBox.Text)
        seoDescription = Trim(SeoDescriptionTextBox.Text)

        Dim query As String = String.Empty
        ' The connection is opened here. The normal path and the failed-UPDATE path both close it
        ' below.
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        ' No WHERE clause, so all rows of OnlineStore take these values along with Sync = True.
        query = query + "Update OnlineStore set FBLink = @FBLink, InstagramLink = @InstagramLink, TwitterLink = @TwitterLink, YoutubeLink = @YoutubeLink, "
        query = query + "SEOTitle = @SEOTitle, SEOKeyword = @SEOKeyword, SEODescription = @SEODescription, Sync = @Sync"

        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            With cmd
                .Parameters.AddWithValue("@FBLink", facebook)
                .Parameters.AddWithValue("@InstagramLink", instagram)
                .Parameters.AddWithValue("@TwitterLink", twitter)
                .Parameters.AddWithValue("@YoutubeLink", youtube)
                .Parameters.AddWithValue("@SEOTitle", seoTitle)
                .Parameters.AddWithValue("@SEOKeyword", seoKeyword)
                .Parameters.AddWithValue("@SEODescription", seoDescription)
                .Parameters.AddWithValue("@Sync", True)
                ' Failure handling matches the store-info save: roll back, and log the rollback
                ' error if the rollback fails. Otherwise close the connection, tell the user and
                ' log the first 250 characters of the original error.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Store SEO Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Store SEO Save")
                    Exit Sub
                End Try
            End With
        End Using
        ' Here DataChanged and the pending label are set just before the commit, not after it as
        ' in the other two saves.
        DataChanged = True
        SyncPendingLabel.Visible = True
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        MessageBox.Show("Store Social Media/SEO Information Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Store social media and seo information saved successfully", "User", "Store SEO Save")
    End Sub

    ''' <summary>
    ''' Digits and control keys such as Backspace pass through; any other key is swallowed by
    ''' setting Handled. Char.IsNumber also accepts non-ASCII numeric characters. The method has no
    ''' Handles clause, so it runs only on controls it is attached to with AddHandler.
    ''' </summary>
    Private Sub RestrictToNumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The five pages are checked in a fixed order: About Us, Privacy, Refund, Terms, Shipping. The
    ''' first failing page shows its message and stops the save, so later pages are not checked. A
    ''' page whose plain text is blank is skipped and saved as NULL.
    ''' </summary>
    Private Sub SaveStoreSettings(ByVal sender As Object, ByVal e As EventArgs) Handles StoreConfigButton.Click
        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_settings", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to update store settings?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim aboutUs, termsConditions, privacyPolicy, refundPolicy, shippingPolicy As String
        ' The defaults are empty so that any page left blank reaches the parameter step as
        ' String.Empty and is stored as NULL.
        aboutUs = String.Empty
        termsConditions = String.Empty
        privacyPolicy = String.Empty
        refundPolicy = String.Empty
        shippingPolicy = String.Empty
        If Trim(AboutRichText.Text) <> "" Then
            ' The 10,000 limit counts trimmed plain text, but the stored value is the RTF markup,
            ' which is longer. For example, 9,500 visible characters pass even though the saved
            ' RTF string has more.
            If Trim(AboutRichText.Text).Length > 10000 Then
                MessageBox.Show("You had exceeded allowed limit of 10,000 characters for 'About Us' page!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The "\pict\" control word in the RTF marks an embedded picture, so a pasted image is
            ' detected here even though it adds nothing to the plain text.
            If AboutRichText.RtfText.Contains("\pict\") Then
                MessageBox.Show("Use of image in 'About Us' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The search runs over the whole RTF string, so any occurrence of "http", including
            ' "https" or the word inside ordinary text, blocks the save.
            If AboutRichText.RtfText.Contains("http") Then
                MessageBox.Show("Use of URL in 'About Us' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The RTF markup is saved, not the plain text, so formatting is kept.
            aboutUs = AboutRichText.RtfText
        End If
        If Trim(PrivacyRichText.Text) <> "" Then
            If Trim(PrivacyRichText.Text).Length > 10000 Then
                MessageBox.Show("You had exceeded allowed limit of 10,000 characters for 'Privacy Policy' page!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If PrivacyRichText.RtfText.Contains("\pict\") Then
                MessageBox.Show("Use of image in 'Privacy Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If PrivacyRichText.RtfText.Contains("http") Then
                MessageBox.Show("Use of URL in 'Privacy Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            privacyPolicy = PrivacyRichText.RtfText
        End If
        If Trim(RefundPolicyRichText.Text) <> "" Then
            If Trim(RefundPolicyRichText.Text).Length > 10000 Then
                MessageBox.Show("You had exceeded allowed limit of 10,000 characters for 'Refund Policy' page!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If RefundPolicyRichText.RtfText.Contains("\pict\") Then
                MessageBox.Show("Use of image in 'Refund Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If RefundPolicyRichText.RtfText.Contains("http") Then
                MessageBox.Show("Use of URL in 'Refund Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            refundPolicy = RefundPolicyRichText.RtfText
        End If
        If Trim(TermsRichText.Text) <> "" Then
            If Trim(TermsRichText.Text).Length > 10000 Then
                MessageBox.Show("You had exceeded allowed limit of 10,000 characters for 'Terms and Conditions' page!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If TermsRichText.RtfText.Contains("\pict\") Then
                MessageBox.Show("Use of image in 'Terms and Conditions' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If TermsRichText.RtfText.Contains("http") Then
                MessageBox.Show("Use of URL in 'Terms and Conditions' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            termsConditions = TermsRichText.RtfText
        End If
        ' The shipping page uses a differently named editor control but goes through the same
        ' three checks.
        If Trim(ShippingPolicyEditor.Text) <> "" Then
            If Trim(ShippingPolicyEditor.Text).Length > 10000 Then
                MessageBox.Show("You had exceeded allowed limit of 10,000 characters for 'Shipping Policy' page!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If ShippingPolicyEditor.RtfText.Contains("\pict\") Then
                MessageBox.Show("Use of image in 'Shipping Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If ShippingPolicyEditor.RtfText.Contains("http") Then
                MessageBox.Show("Use of URL in 'Shipping Policy' page not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            shippingPolicy = ShippingPolicyEditor.RtfText
        End If

        Dim query As String = String.Empty
        ' The connection is opened only once every page has passed its checks.
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        ' One statement writes all five pages and Sync = True to every row of OnlineStore. A page
        ' left blank therefore also clears any text saved for it earlier.
        query = query + "Update OnlineStore set Sync = @Sync, AboutUs = @AboutUs, TermsConditions = @TermsConditions, RefundPolicy = @RefundPolicy, PrivacyPolicy = @PrivacyPolicy, ShippingPolicy = @ShippingPolicy"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                ' String.Empty is turned into DBNull for each page, so an empty page is stored as
                ' NULL rather than as an empty string.
                If aboutUs = String.Empty Then
                    .Parameters.AddWithValue("@AboutUs", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AboutUs", aboutUs)
                End If
                If termsConditions = String.Empty Then
                    .Parameters.AddWithValue("@TermsConditions", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TermsConditions", termsConditions)
                End If
                If privacyPolicy = String.Empty Then
                    .Parameters.AddWithValue("@PrivacyPolicy", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@PrivacyPolicy", privacyPolicy)
                End If
                If refundPolicy = String.Empty Then
                    .Parameters.AddWithValue("@RefundPolicy", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RefundPolicy", refundPolicy)
                End If
                If shippingPolicy = String.Empty Then
                    .Parameters.AddWithValue("@ShippingPolicy", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingPolicy", shippingPolicy)
                End If
                .Parameters.AddWithValue("@Sync", True)
                ' Failure handling follows the same rollback, close, message and 250-character log
                ' pattern as the other saves.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Store Sett Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Store Settings Save")
                    Exit Sub
                End Try
            End With
        End Using
        ' The change is committed with Immediate mode before the pending state and success message
        ' are shown.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        DataChanged = True
        SyncPendingLabel.Visible = True
        MessageBox.Show("Store Settings Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Store settings saved successfully", "User", "Store Settings Save")
    End Sub

    ''' <summary>
    ''' Keeps everything before the last "width" in the embed code, then appends a fixed tail of
    ''' width, height, style and attributes plus the closing iframe tag. For example, an iframe
    ''' whose src is followed by width "600" and height "450" becomes the same iframe cut before
    ''' width, then width 100%, height 230 and the rest. Anything after that last "width" is
    ''' dropped, including its own closing tag. When "width" is missing (-1) or at index 0, the
    ''' input is returned unchanged.
    ''' </summary>
    Function FitMapEmbedWidth(ByVal embedCode As String) As String
        Dim widthIndex As Integer, result As String
        widthIndex = embedCode.LastIndexOf("width")
        If widthIndex > 0 Then
            result = embedCode.Substring(0, widthIndex) + " width=""100%"" height=""230"" style=""border:0;"" allowfullscreen="""" loading=""lazy"" referrerpolicy=""no-referrer-When-downgrade""></iframe>"
        Else
            result = embedCode
        End If
        Return result
    End Function

    ''' <summary>
    ''' Puts the current _storeUrl on the clipboard as text and confirms with a message.
    ''' </summary>
    Private Sub CopyStoreUrl(ByVal sender As Object, ByVal e As EventArgs) Handles CopyUrlButton.Click
        Clipboard.SetText(_storeUrl)
        MessageBox.Show("Store URL Copied!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' A new NumericTypes instance is created on each click. The form, sender and event arguments
    ''' are packed into one object array and passed to its Execute with a fixed integer; all the
    ''' work of this button happens in that call.
    ''' </summary>
    Private Sub ForwardEventToDispatcher(ByVal sender As Object, ByVal e As EventArgs) Handles StoreActionButton.Click
        Dim dispatcher As New NumericTypes
        dispatcher.Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' The URL is passed straight to Process.Start, so the shell opens it with the default handler,
    ''' usually the browser.
    ''' </summary>
    Private Sub OpenStoreUrl(ByVal sender As Object, ByVal e As EventArgs) Handles OpenUrlButton.Click
        Process.Start(_storeUrl)
    End Sub

    ''' <summary>
    ''' Same behaviour as CopyStoreUrl, for a LinkLabel click. The method has no Handles clause, so
    ''' it runs only where attached with AddHandler.
    ''' </summary>
    Private Sub CopyStoreUrlFromLink(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Clipboard.SetText(_storeUrl)
        MessageBox.Show("Store URL Copied!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Starts the sync through StartSync.
    ''' </summary>
    Private Sub ReloadStoreData(ByVal sender As Object, ByVal e As EventArgs) Handles SyncButton.Click
        StartSync()
    End Sub

End Class
