' Edits the company profile held in the CompanySetup table. On load it fills the text boxes and
' the state and tax-method lists, and decodes the stored logo and signature blobs into picture
' boxes. The save button validates and normalizes the input, then writes it back in one
' transaction together with the tax state in AppSettings. All database work shares one
' SqlCeConnection that each routine opens and closes itself. A baseline snapshot taken after
' loading and after each save is compared with a snapshot taken at close, and any difference
' brings up a discard prompt.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Public Class CompanyInfoForm
    ''' <summary>
    ''' Built once per form instance from the connection string returned by BillingData; the SQL
    ''' routines below share it.
    ''' </summary>
    Dim Constring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Opened and closed inside each routine rather than held open. Calling Open on a connection
    ''' that is already open throws, so every path that opens it must close it before another
    ''' routine runs.
    ''' </summary>
    Dim conn As New SqlCeConnection(Constring)
    ''' <summary>
    ''' Baseline snapshot of the trimmed field texts. It is taken after loading and again after a
    ''' successful save, so saved values do not count as pending changes.
    ''' </summary>
    Dim FormValues As New StringBuilder
    ''' <summary>
    ''' Snapshot of the same fields taken when the form is closing, then compared against FormValues
    ''' to detect unsaved edits.
    ''' </summary>
    Dim FormValuesOriginal As New StringBuilder
    ''' <summary>
    ''' Set to False by loadinformation when a CompanySetup row exists.
    ''' </summary>
    Dim FormLoadFlag As Boolean = True

    ''' <summary>
    ''' Order matters here. Defaults are set first, the stored row overwrites them, and only then is
    ''' the baseline snapshot taken. If SetFormValues ran before loadinformation, the loaded values
    ''' would look like unsaved edits at close.
    ''' </summary>
    Private Sub CompanyInfoForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Currency is never read back from the database, so it always starts at the first item and
        ' is saved from whatever is shown at save time.
        CurrencyComboBox.SelectedIndex = 0
        TaxMethodComboBox.SelectedIndex = 0
        FillState()

        loadinformation()
        SetFormValues()

    End Sub

    ''' <summary>
    ''' Concatenates the trimmed texts with no separator, so only the joined string matters for
    ''' comparison. Logo, signature and currency are not part of it, so changing only those raises
    ''' no discard prompt on close.
    ''' </summary>
    Private Sub SetFormValues()
        'This value will be compared with final in closing event.
        FormValues.Clear()
        FormValues.Append(Trim(CompanyNameBox.Text))
        FormValues.Append(Trim(AddressBox.Text))
        FormValues.Append(Trim(CityBox.Text))
        FormValues.Append(Trim(StateComboBox.Text))
        FormValues.Append(Trim(PinCodeBox.Text))
        FormValues.Append(Trim(CountryBox.Text))
        FormValues.Append(Trim(EmailBox.Text))
        FormValues.Append(Trim(PhoneBox.Text))
        FormValues.Append(Trim(PanBox.Text))
        FormValues.Append(Trim(GstinBox.Text))
        ' Takes the displayed text of the tax method, not its index, so the snapshot reflects what
        ' the user sees.
        FormValues.Append(Trim(TaxMethodComboBox.Text))
    End Sub

    ''' <summary>
    ''' Must append the same fields in the same order as SetFormValues. Otherwise the two builders
    ''' would differ even when nothing was edited.
    ''' </summary>
    Private Sub SetFormValuesOriginal()
        FormValuesOriginal.Clear()
        FormValuesOriginal.Append(Trim(CompanyNameBox.Text))
        FormValuesOriginal.Append(Trim(AddressBox.Text))
        FormValuesOriginal.Append(Trim(CityBox.Text))
        FormValuesOriginal.Append(Trim(StateComboBox.Text))
        FormValuesOriginal.Append(Trim(PinCodeBox.Text))
        FormValuesOriginal.Append(Trim(CountryBox.Text))
        FormValuesOriginal.Append(Trim(EmailBox.Text))
        FormValuesOriginal.Append(Trim(PhoneBox.Text))
        FormValuesOriginal.Append(Trim(PanBox.Text))
        FormValuesOriginal.Append(Trim(GstinBox.Text))
        FormValuesOriginal.Append(Trim(TaxMethodComboBox.Text))
    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource so the binding picks up the right
    ''' columns when the lookup table is attached.
    ''' </summary>
    Private Sub FillState()
        StateComboBox.ValueMember = "State"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        ' Attaching a DataSource selects the first row automatically. Clearing the text leaves the
        ' state blank until loadinformation or the city lookup fills it.
        StateComboBox.Text = ""
    End Sub


    ''' <summary>
    ''' Rebuilds the current snapshot and compares it with the baseline. Only an explicit No cancels
    ''' the close and returns focus to the form. Yes, or no difference at all, lets the close go
    ''' ahead and drops both builders.
    ''' </summary>
    Private Sub CompanyInfoForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SetFormValuesOriginal()
        If AppUtilities.AreStringBuildersDifferent(FormValues, FormValuesOriginal) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        'Disposing the String Builder
        FormValuesOriginal = Nothing
        FormValues = Nothing
    End Sub

    ''' <summary>
    ''' Reads only the first CompanySetup row. If the table is empty, every field keeps its default
    ''' and the image labels keep their designer state. Null columns are skipped, so a control keeps
    ''' its current value when its column is empty.
    ''' </summary>
    Private Sub loadinformation()
        conn.Open()
        Dim sqlselect As String = "Select * from CompanySetup"
        Dim read As SqlCeDataReader = New SqlCeCommand(sqlselect, conn).ExecuteReader
        If read.Read Then
            FormLoadFlag = False

            If read.Item("CompanyName") IsNot DBNull.Value Then CompanyNameBox.Text = read.Item("CompanyName").ToString
            If read.Item("Address") IsNot DBNull.Value Then AddressBox.Text = read.Item("Address").ToString
            If read.Item("City") IsNot DBNull.Value Then CityBox.Text = read.Item("City").ToString
            If read.Item("State") IsNot DBNull.Value Then StateComboBox.Text = read.Item("State").ToString
            If read.Item("PinCode") IsNot DBNull.Value Then PinCodeBox.Text = read.Item("PinCode").ToString
            If read.Item("Country") IsNot DBNull.Value Then CountryBox.Text = read.Item("Country").ToString
            If read.Item("Email") IsNot DBNull.Value Then EmailBox.Text = read.Item("Email").ToString
            If read.Item("Phone") IsNot DBNull.Value Then PhoneBox.Text = read.Item("Phone").ToString
            If read.Item("PAN") IsNot DBNull.Value Then PanBox.Text = read.Item("PAN").ToString
            If read.Item("GSTIN") IsNot DBNull.Value Then GstinBox.Text = read.Item("GSTIN").ToString
            ' TaxationMethod holds the combo index as text. For example, a stored "1" becomes
            ' SelectedIndex 1, which must match the item order of TaxMethodComboBox.
            If read.Item("TaxationMethod") IsNot DBNull.Value Then TaxMethodComboBox.SelectedIndex = CInt(read.Item("TaxationMethod").ToString)
            If read.Item("Logo") IsNot DBNull.Value Then
                ' The Logo column is treated as a byte array. A non-null value of any other type
                ' would fail this conversion before the Try is reached.
                Dim Logobuffer As Byte() = read.Item("Logo")
                If Logobuffer IsNot Nothing Then
                    Using stream As New System.IO.MemoryStream(Logobuffer, 0, Logobuffer.Length)
                        Try
                            stream.Write(Logobuffer, 0, Logobuffer.Length)
                            ' Copying into a new Bitmap gives an image that no longer depends on
                            ' the MemoryStream, which the Using block disposes right after.
                            Dim img As System.Drawing.Bitmap = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(stream, True))
                            ' The stored image is passed 500, 500, the same size used for a
                            ' newly chosen file.
                            img = AppUtilities.ScaleImageProportionally(img, 500, 500)
                            ' The image goes into BackgroundImage. That property, not Image, is
                            ' what the save routine later writes back.
                            LogoPictureBox.BackgroundImage = img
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
            ' Same decode-and-scale path as the logo, with the signature picture box and label. A
            ' failed decode hides the picture box in the same way.
            If read.Item("Signature") IsNot DBNull.Value Then
                Dim Signaturebuffer As Byte() = read.Item("Signature")
                If Signaturebuffer IsNot Nothing Then
                    Using stream As New System.IO.MemoryStream(Signaturebuffer, 0, Signaturebuffer.Length)
                        Try
                            stream.Write(Signaturebuffer, 0, Signaturebuffer.Length)
                            Dim img1 As System.Drawing.Bitmap = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(stream, True))
                            img1 = AppUtilities.ScaleImageProportionally(img1, 500, 500)
                            SignaturePictureBox.BackgroundImage = img1
                            SignaturePictureBox.Visible = True
                            NoSignatureLabel.Visible = False
                        Catch ex As Exception
                            NoSignatureLabel.Visible = True
                            SignaturePictureBox.Visible = False
                        End Try
                    End Using
                End If
            Else
                NoSignatureLabel.Visible = True
                SignaturePictureBox.Visible = False
            End If
        End If
        ' The reader is closed before the connection so the connection is free for the save
        ' routine and for FillCity.
        read.Close()
        conn.Close()
        CompanyNameBox.Focus()
    End Sub


    ''' <summary>
    ''' Any file the dialog returns is loaded, scaled to fit 500 by 500 and shown. Nothing is
    ''' written to the database until Save is pressed.
    ''' </summary>
    Private Sub SelectLogoButton_Click(sender As Object, e As EventArgs) Handles SelectLogoButton.Click
        Dim OFD As OpenFileDialog = New OpenFileDialog
        OFD.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp"
        ' Any result other than Cancel counts as a chosen file.
        If OFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Try
                Dim pic As Bitmap = New Bitmap(OFD.FileName)
                pic = AppUtilities.ScaleImageProportionally(pic, 500, 500)
                If Not IsNothing(LogoPictureBox.Image) Then
                    LogoPictureBox.Image.Dispose()
                End If
                LogoPictureBox.BackgroundImage = pic
                LogoPictureBox.Visible = True
                NoLogoLabel.Visible = False
            Catch
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only hiding the picture box and showing the label affects saving: a visible NoLogoLabel
    ''' makes the save write a null Logo. The placeholder image is never stored.
    ''' </summary>
    Private Sub RemoveLogoButton_Click(sender As Object, e As EventArgs) Handles RemoveLogoButton.Click
        LogoPictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        LogoPictureBox.Visible = False
        NoLogoLabel.Visible = True
    End Sub

    ''' <summary>
    ''' Same flow as SelectLogoButton_Click, applied to the signature controls.
    ''' </summary>
    Private Sub SelectSignatureButton_Click(sender As Object, e As EventArgs) Handles SelectSignatureButton.Click
        Dim OFD As OpenFileDialog = New OpenFileDialog
        OFD.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp"
        If OFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Try
                Dim pic As Bitmap = New Bitmap(OFD.FileName)
                pic = AppUtilities.ScaleImageProportionally(pic, 500, 500)
                If Not IsNothing(SignaturePictureBox.Image) Then
                    SignaturePictureBox.Image.Dispose()
                End If
                SignaturePictureBox.BackgroundImage = pic
                SignaturePictureBox.Visible = True
                NoSignatureLabel.Visible = False
            Catch
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the same placeholder resource as the logo. What decides a null Signature on save is the
    ''' visible NoSignatureLabel.
    ''' </summary>
    Private Sub RemoveSignatureButton_Click(sender As Object, e As EventArgs) Handles RemoveSignatureButton.Click
        SignaturePictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        SignaturePictureBox.Visible = False
        NoSignatureLabel.Visible = True
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order: the rights check, then the required fields, then the state
    ''' match, then four optional-format confirmations, then a final confirmation. Any refusal exits
    ''' before the database is touched.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' When IsRestrictedMode is False, the save is refused with the access-denied message and
        ' nothing else runs.
        If UserRights.IsRestrictedMode = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Name, phone, city and state are required. Each error icon is set on its own, so every
        ' blank field is flagged at once rather than only the first.
        If Trim(CompanyNameBox.Text) = "" OrElse Trim(PhoneBox.Text) = "" OrElse Trim(CityBox.Text) = "" OrElse Trim(StateComboBox.Text) = "" Then
            If Trim(CompanyNameBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If
            If Trim(PhoneBox.Text) = "" Then
                PhoneErrorIcon.Visible = True
            Else
                PhoneErrorIcon.Visible = False
            End If
            If Trim(CityBox.Text) = "" Then
                CityErrorIcon.Visible = True
            Else
                CityErrorIcon.Visible = False
            End If
            If Trim(StateComboBox.Text) = "" Then
                StateErrorIcon.Visible = True
            Else
                StateErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' All required fields passed, so the icons left over from an earlier failed attempt
            ' are cleared.
            NameErrorIcon.Visible = False
            PhoneErrorIcon.Visible = False
            CityErrorIcon.Visible = False
            StateErrorIcon.Visible = False
            If Trim(StateComboBox.Text) <> "" Then
                ' The typed state must exactly match an item in the bound list. For example, a
                ' state typed with a spelling that differs from every list entry gives -1 and
                ' blocks the save.
                If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                    StateErrorIcon.Visible = True
                    MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StateComboBox.Focus()
                    Exit Sub
                Else
                    StateErrorIcon.Visible = False
                End If
            End If
            ' These nested checks accept a field that is empty or passes its validator without
            ' asking. Only a non-empty invalid value brings up a prompt, because OrElse stops
            ' before the MessageBox call. Only an explicit No aborts. For example, PAN "ABC"
            ' followed by Yes moves on to the pin code check.
            If Trim(GstinBox.Text) = "" OrElse AppUtilities.IsValidGstin(Trim(GstinBox.Text)) OrElse MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                If Trim(PanBox.Text) = "" OrElse AppUtilities.IsValidPan(Trim(PanBox.Text)) OrElse MessageBox.Show("PAN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                    If Trim(PinCodeBox.Text) = "" OrElse AppUtilities.IsValidPinCode(Trim(PinCodeBox.Text)) OrElse MessageBox.Show("Pin code entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                        If Trim(EmailBox.Text) = "" OrElse AppUtilities.IsValidEmail(Trim(EmailBox.Text)) OrElse MessageBox.Show("Email address entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                            ' Last chance to back out. Beyond this point the values are normalized
                            ' and written.
                            If MessageBox.Show("Are you sure to update company information?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                                Dim Sqlupdate As String = Nothing
                                Dim Sqlinsert As String = Nothing
                                Dim Logobuffer As Byte() = Nothing
                                Dim Signaturebuffer As Byte() = Nothing

                                ' Name, city and country are title-cased and email is lowercased
                                ' here as well as on LostFocus. This covers values that never lost
                                ' focus, such as when Ctrl+S is used.
                                Dim companyname = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))
                                Dim add1 As String = Trim(AddressBox.Text)
                                Dim city As String = AppUtilities.ToTitleCase(Trim(CityBox.Text))
                                ' State is stored untrimmed, exactly as matched against the list
                                ' by FindStringExact.
                                Dim state As String = StateComboBox.Text
                                Dim country = AppUtilities.ToTitleCase(Trim(CountryBox.Text))
                                Dim phone = Trim(PhoneBox.Text)
                                Dim email = Trim(EmailBox.Text).ToLower
                                Dim pin = Trim(PinCodeBox.Text)
                                Dim pan = Trim(PanBox.Text)
                                Dim gstin = Trim(GstinBox.Text)
                                ' Stores the index as text, which loadinformation turns back into
                                ' SelectedIndex with CInt.
                                Dim taxation = TaxMethodComboBox.SelectedIndex.ToString
                                Dim cy = CurrencyComboBox.Text

                                'Copying Company Logo & Signature Into Byte Array
                                If NoLogoLabel.Visible = False Then
                                    Dim stream As New MemoryStream()
                                    ' Images are always stored as BMP, whatever the source format.
                                    ' Saving writes back BackgroundImage, so an unchanged logo is
                                    ' re-stored from the copy loaded at the stored size.
                                    LogoPictureBox.BackgroundImage.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
                                    Logobuffer = stream.ToArray()
                                End If
                                ' The signature is encoded the same way as the logo, and only
                                ' while its picture is shown.
                                If NoSignatureLabel.Visible = False Then
                                    Dim stream As New MemoryStream()
                                    SignaturePictureBox.BackgroundImage.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
                                    Signaturebuffer = stream.ToArray()
                                End If

                                ' An existence check on its own open and close, outside the
                                ' transaction, decides between an update and an insert.
                                conn.Open()
                                Dim sqlquerycheck = "Select CompanyName from CompanySetup"
                                Dim read As SqlCeDataReader = New SqlCeCommand(sqlquerycheck, conn).ExecuteReader
                                If read.Read Then
                                    ' This has no WHERE clause, so it rewrites every row in
                                    ' CompanySetup. It also records the save in the UpdatedBy and
                                    ' UpdatedOn columns instead of the Created columns.
                                    Sqlupdate &= "Update CompanySetup set CompanyName = @CompanyName, Address = @Address, City = @City, State = @State, PinCode = @PinCode, Country = @Country, Email = @Email, Phone = @Phone, PAN = @PAN, GSTIN = @GSTIN, TaxationMethod = @Taxation, Logo = @Logo, Signature = @Signature, Currency = @Currency, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn"
                                Else
                                    Sqlinsert &= "INSERT INTO CompanySetup (CompanyName, Address, City, State, PinCode, Country, Email, PAN, GSTIN, TaxationMethod, Phone, Logo, Signature, Currency, CreatedBy, CreatedOn) "
                                    Sqlinsert &= "VALUES (@CompanyName, @Address, @City, @State, @PinCode, @Country, @Email, @PAN, @GSTIN, @Taxation, @Phone, @Logo, @Signature, @Currency, @CreatedBy, @CreatedOn)"
                                End If
                                read.Close()
                                conn.Close()

                                ' The connection is reopened so that both the CompanySetup write
                                ' and the AppSettings update run in one transaction.
                                conn.Open()
                                Dim transaction As SqlCeTransaction
                                transaction = conn.BeginTransaction
                                Using Command As New SqlCeCommand
                                    With Command
                                        .Transaction = transaction
                                        .Connection = conn
                                        .CommandType = CommandType.Text
                                        ' Only one of the two strings was filled. The other is
                                        ' Nothing, which VB string concatenation treats as empty,
                                        ' so the command holds a single statement.
                                        .CommandText = Sqlupdate + Sqlinsert
                                        ' Parameters are matched by name, so their order here need
                                        ' not follow the placeholder order in either statement.
                                        .Parameters.AddWithValue("@CompanyName", companyname)
                                        .Parameters.AddWithValue("@Address", add1)
                                        .Parameters.AddWithValue("@City", city)
                                        .Parameters.AddWithValue("@State", state)
                                        .Parameters.AddWithValue("@Country", country)
                                        .Parameters.AddWithValue("@PinCode", pin)
                                        .Parameters.AddWithValue("@Phone", phone)
                                        .Parameters.AddWithValue("@Email", email)
                                        .Parameters.AddWithValue("@PAN", pan)
                                        .Parameters.AddWithValue("@GSTIN", gstin)
                                        .Parameters.AddWithValue("@Taxation", taxation)
                                        ' The label visibility, not the contents of the picture
                                        ' box, decides between a stored image and a database null.
                                        If NoLogoLabel.Visible = True Then
                                            .Parameters.AddWithValue("@Logo", SqlDbType.Image).Value = DBNull.Value
                                        Else
                                            .Parameters.AddWithValue("@Logo", Logobuffer)
                                        End If
                                        If NoSignatureLabel.Visible = True Then
                                            .Parameters.AddWithValue("@Signature", SqlDbType.Image).Value = DBNull.Value
                                        Else
                                            .Parameters.AddWithValue("@Signature", Signaturebuffer)
                                        End If
                                        .Parameters.AddWithValue("@Currency", cy)
                                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                        ' The same timestamp parameter feeds CreatedOn for an
                                        ' insert and UpdatedOn for an update.
                                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                    End With
                                    Try
                                        Command.ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            transaction.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Company Save 1 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If conn.State = ConnectionState.Open Then conn.Close()
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Company Save 1")
                                        Exit Sub
                                    End Try
                                End Using

                                ' Copies the chosen state into AppSettings.TaxState within the
                                ' same transaction, so the company row and the tax state are
                                ' committed or rolled back together.
                                Using choicecommand As New SqlCeCommand
                                    choicecommand.Transaction = transaction
                                    choicecommand.Connection = conn
                                    choicecommand.CommandType = CommandType.Text
                                    choicecommand.CommandText = "Update AppSettings SET TaxState = @TaxState"
                                    choicecommand.Parameters.AddWithValue("@TaxState", state)
                                    Try
                                        choicecommand.ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            transaction.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Company Save 2 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If conn.State = ConnectionState.Open Then conn.Close()
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Company Save 2")
                                        Exit Sub
                                    End Try
                                End Using

                                ' CommitMode.Immediate flushes the changes to the database file
                                ' before the call returns.
                                transaction.Commit(CommitMode.Immediate)
                                If conn.State = ConnectionState.Open Then conn.Close()

                                ' The baseline is refreshed so the Me.Close below does not see the
                                ' saved values as unsaved changes and skip the discard prompt.
                                SetFormValues()
                                MessageBox.Show("Company Information Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                DatabaseLogging.LogEvent("Company information saved successfully", "User", "Company Information Save")

                                ' After commit, the main form reloads its settings (the tax state with them) and the
                                ' invoice printer reloads the logo, so both pick up the new
                                ' profile.
                                DashboardForm.LoadSettings()

                                ' Reloads the logo for invoice printing so it matches what was
                                ' just saved.
                                InvoicePrinter2.LoadCompanyLogo()
                                Me.Close()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    'Locking the value to number format in textbox of phone, pin
    Private Sub PhoneBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PhoneBox.KeyPress
        ' Allows digits and control keys such as Backspace. Every other character is swallowed by
        ' marking the key as handled.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only filter as PhoneBox_KeyPress.
    ''' </summary>
    Private Sub PinCodeBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PinCodeBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    'Autocorrecting any case problem!
    Private Sub CompanyNameBox_LostFocus(sender As Object, e As EventArgs) Handles CompanyNameBox.LostFocus
        ' Rewrites the text on every focus loss, so the user sees the title-cased form that will
        ' be saved.
        CompanyNameBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))
    End Sub


    'Automatic upper case for PAN and GSTIN.
    Private Sub PanBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles PanBox.LostFocus
        ' PAN and GSTIN are uppercased before IsValidPan and IsValidGstin see them at save time.
        PanBox.Text = Trim(PanBox.Text).ToUpper
    End Sub

    Private Sub GstinBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GstinBox.LostFocus
        GstinBox.Text = Trim(GstinBox.Text).ToUpper
    End Sub

    Private Sub CityBox_LostFocus(sender As Object, e As EventArgs) Handles CityBox.LostFocus
        ' Title-cases the city when focus leaves it. CityBox_Leave separately uses the same text
        ' to look up the state.
        CityBox.Text = AppUtilities.ToTitleCase(Trim(CityBox.Text))
    End Sub

    Private Sub EmailBox_LostFocus(sender As Object, e As EventArgs) Handles EmailBox.LostFocus
        ' Email is lowercased and trimmed here, matching what the save stores.
        EmailBox.Text = Trim(EmailBox.Text).ToLower
    End Sub

    ''' <summary>
    ''' Escape closes the form, which still goes through the discard prompt in the Closing handler.
    ''' Ctrl+S needs Control alone as the modifier, so Ctrl+Shift+S does nothing, and it runs the
    ''' full save path through the button.
    ''' </summary>
    Private Sub CompanyInfoForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills CityBox suggestions from CityMaster. Fill opens and closes the shared connection
    ''' itself when it is closed, so no explicit Open is needed here.
    ''' </summary>
    Private Sub FillCity()
        Dim cmd As New SqlCeCommand("SELECT CityName FROM CityMaster", conn)
        Dim c As New DataTable
        Dim da As New SqlCeDataAdapter(cmd)
        Dim src As New AutoCompleteStringCollection
        da.Fill(c)
        For i = 0 To c.Rows.Count - 1
            src.Add(c.Rows(i).Item("CityName").ToString)
        Next
        CityBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        CityBox.AutoCompleteCustomSource = src
        ' Suggest mode only shows a drop-down list. It never completes the text inline, so a typed
        ' city is not forced to match CityMaster.
        CityBox.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' City suggestions are loaded after the form is shown, once loadinformation has already closed
    ''' the shared connection.
    ''' </summary>
    Private Sub CompanyInfoForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillCity()
    End Sub

    ''' <summary>
    ''' Overwrites the state with the one looked up for a non-empty city, replacing any state chosen
    ''' earlier. A blank city leaves the state untouched.
    ''' </summary>
    Private Sub CityBox_Leave(sender As Object, e As EventArgs) Handles CityBox.Leave
        If Trim(CityBox.Text) <> "" Then
            StateComboBox.Text = BillingData.GetStateByCity((Trim(CityBox.Text)))
        End If
    End Sub

    ''' <summary>
    ''' When the owner form is named "frmconfiguration", its print settings are refreshed so they
    ''' reflect the company data as it now stands.
    ''' </summary>
    Private Sub CompanyInfoForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Owner.Name = "frmconfiguration" Then
            PrintSettingsForm.Focus()
            PrintSettingsForm.LoadCompanySetup()
        End If
    End Sub
End Class
