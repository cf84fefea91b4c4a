' Collects a company's first-time profile and writes it to the local SQL Server Compact database
' before the rest of the program is used. Load and Shown fill the state list and the city
' suggestions, leaving a city fills in its state, and either logo handler puts a scaled bitmap in
' the picture box's BackgroundImage. The save handler validates the input, then runs the company
' row, the AppSettings update and any AppConfig flags in one transaction on the shared pyConnect
' connection. NoLogoLabel's visibility is the shared flag that tells save whether a logo exists.
' Closing is cancelled until BillingData.HasCompanySetup reports a saved company.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Public Class FirstSetupForm
    ''' <summary>
    ''' The connection string is read once when the form is created. Only btnsave_Click opens and
    ''' closes the connection below; LoadCitySuggestions hands it to a data adapter instead.
    ''' </summary>
    Dim connectionstring As String = BillingData.GetConnectionString()
    Dim pyConnect As New SqlCeConnection(connectionstring)
    Dim ErrorList As New StringBuilder
    Dim ErrorList2 As New StringBuilder
    Dim NewCompany As Boolean = True

    Private Sub frmfirstsetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' An empty AppInfo.Edition gets the branded title and keeps the terms link. Any other
        ' edition gets a generic title, loses the link, and the checkbox wording changes so it no
        ' longer points at it.
        If AppInfo.Edition = "" Then
            Me.Text = "Welcome to the world of Weltazo!!"
        Else
            Me.Text = "Welcome"

            TermsLink.Visible = False
            TermsCheckBox.Text = "I agree and abide all terms and conditions"
        End If

        ' Index 0 means both combos always have a selection. The tax method index itself is what
        ' gets saved, and the print size item picks the invoice template.
        TaxMethodComboBox.SelectedIndex = 0
        PrintSizeComboBox.SelectedIndex = 0

        Call setcombo()
    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource so the binding uses those columns
    ''' from the start. Text is then cleared so no state is preselected, and the save check must
    ''' find the typed or looked-up text among the list items.
    ''' </summary>
    Sub setcombo()
        StateComboBox.ValueMember = "State"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Scales the chosen file to fit within 500 by 500 and shows it as the logo. The source bitmap
    ''' is disposed right after scaling. The previous BackgroundImage is disposed only after the new
    ''' one is assigned, so the box never points at a disposed image. Any failure, such as an
    ''' unreadable file, only shows a message and leaves the current logo in place.
    ''' </summary>
    Private Sub btnselectlogo_Click(sender As Object, e As EventArgs) Handles SelectLogoButton.Click
        Dim objDialog As New OpenFileDialog
        objDialog.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp"
        If objDialog.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Try

                Dim bmpObject As Bitmap
                Dim bmpSource As New Bitmap(objDialog.FileName)
                bmpObject = AppUtilities.ScaleImageProportionally(bmpSource, 500, 500)
                bmpSource.Dispose()
                If Not IsNothing(LogoPictureBox.Image) Then
                    LogoPictureBox.Image.Dispose()
                End If
                Dim oldImage As Image = LogoPictureBox.BackgroundImage
                LogoPictureBox.BackgroundImage = bmpObject
                If oldImage IsNot Nothing Then oldImage.Dispose()
                LogoPictureBox.Visible = True
                NoLogoLabel.Visible = False
            Catch
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Hiding the box and showing NoLogoLabel makes save store a null logo. The placeholder image
    ''' is assigned only so the box has something to show if it becomes visible again.
    ''' </summary>
    Private Sub btnremovelogo_Click(sender As Object, e As EventArgs) Handles RemoveLogoButton.Click
        LogoPictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        LogoPictureBox.Visible = False
        NoLogoLabel.Visible = True
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: terms, required fields, state match, optional-format
    ''' prompts, final confirmation. Every rejection returns before the connection is opened, so
    ''' nothing is written until all checks pass.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim logo As Byte()
        If TermsCheckBox.Checked = False Then
            MessageBox.Show("You need to agree our terms and conditions to use this software!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If
        ' Company name, phone, city and state are required. Each error icon is set on its own, so
        ' all missing fields are flagged at once rather than one per click.
        If Trim(CompanyNameTextBox.Text) = "" OrElse Trim(PhoneTextBox.Text) = "" OrElse Trim(CityTextBox.Text) = "" OrElse Trim(StateComboBox.Text) = "" Then
            If Trim(CompanyNameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If
            If Trim(PhoneTextBox.Text) = "" Then
                PhoneErrorIcon.Visible = True
            Else
                PhoneErrorIcon.Visible = False
            End If
            If Trim(CityTextBox.Text) = "" Then
                CityErrorIcon.Visible = True
            Else
                CityErrorIcon.Visible = False
            End If
            If Trim(StateComboBox.Text) = "" Then
                StateErrorIcon.Visible = True
            Else
                StateErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            NameErrorIcon.Visible = False
            PhoneErrorIcon.Visible = False
            CityErrorIcon.Visible = False
            StateErrorIcon.Visible = False
        End If
        If Trim(StateComboBox.Text) <> "" Then
            ' The state text must exactly match a list item. For example, a partly typed name that
            ' exists only as a prefix of a state is rejected here, even though it passed the
            ' emptiness check.
            If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                StateErrorIcon.Visible = True
                MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StateComboBox.Focus()
                Exit Sub
            Else
                StateErrorIcon.Visible = False
            End If
        End If

        ''Check GSTIN data enter by user
        If Trim(GstinTextBox.Text) = "" OrElse AppUtilities.IsValidGstin(Trim(GstinTextBox.Text)) Then
        Else
            ' Reached only when a non-empty GSTIN fails IsValidGstin. Answering Yes keeps the
            ' value as typed and continues. PAN, pin code and email below follow the same rule: an
            ' empty value passes silently, and an invalid one needs confirmation.
            If MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ''Check PAN data enter by user
        If Trim(PanTextBox.Text) = "" OrElse AppUtilities.IsValidPan(Trim(PanTextBox.Text)) Then
        Else
            If MessageBox.Show("PAN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If Trim(PinCodeTextBox.Text) = "" OrElse AppUtilities.IsValidPinCode(Trim(PinCodeTextBox.Text)) Then
        Else
            If MessageBox.Show("Pin code entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If Trim(EmailTextBox.Text) = "" OrElse AppUtilities.IsValidEmail(Trim(EmailTextBox.Text)) Then
        Else
            If MessageBox.Show("Email address entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If MessageBox.Show("Are you sure to create new company?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The values are normalised the same way as the LostFocus handlers do: name, city and
        ' country in title case and email in lower case. State is taken exactly as shown in the
        ' combo.
        Dim compname As String = AppUtilities.ToTitleCase(Trim(CompanyNameTextBox.Text))
        Dim compaddress As String = Trim(AddressTextBox.Text)
        Dim compcity As String = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
        Dim compstate As String = StateComboBox.Text
        Dim compcountry As String = AppUtilities.ToTitleCase(Trim(CountryTextBox.Text))
        Dim compphone As String = Trim(PhoneTextBox.Text)
        Dim compemail As String = Trim(EmailTextBox.Text).ToLower
        Dim comppin As String = Trim(PinCodeTextBox.Text)
        Dim NewGarbage As String
        Dim Cuser As String
        Dim compPAN As String = Trim(PanTextBox.Text)
        Dim compgstin As String = Trim(GstinTextBox.Text)
        Dim Taxmeth As String
        ' Currency is not entered on this form; every new company gets this fixed value.
        Dim Currency As String = "Indian Rupee"
        Dim sm As String
        Dim vm As SqlCeTransaction
        ' SelectedIndex is an Integer converted implicitly to String, so the second tax method is
        ' stored as "1".
        Taxmeth = TaxMethodComboBox.SelectedIndex
        NewGarbage = String.Empty
        ' The logo is encoded as BMP bytes from BackgroundImage only when a logo is shown.
        ' Otherwise logo stays unassigned and the parameter below uses DBNull instead.
        If NoLogoLabel.Visible = False Then
            Dim ms As New MemoryStream()
            LogoPictureBox.BackgroundImage.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
            logo = ms.ToArray
        End If

        pyConnect.Open()

        ' Existence of any CompanySetup row decides between UPDATE and INSERT. The reader only
        ' checks whether a first row exists.
        Cuser = "Select CompanyName from CompanySetup"
        Dim uid As SqlCeCommand = New SqlCeCommand(Cuser, pyConnect)
        Dim udr As SqlCeDataReader = uid.ExecuteReader
        If udr.Read Then
            ' The UPDATE has no WHERE clause, so it sets these columns on every CompanySetup row.
            ' UpdatedBy and UpdatedOn take the same @CreatedBy and @CreatedOn values the INSERT
            ' uses.
            NewGarbage = NewGarbage & "Update CompanySetup set CompanyName = @CompanyName, " _
                & "Address = @Address, City = @City, State = @State, " _
                & "PinCode = @PinCode, Country = @Country, Email = @Email, Phone = @Phone, PAN = @PAN, GSTIN = @GSTIN, " _
                & "TaxationMethod = @Taxation, Logo = @Logo, Currency = @Currency, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn"
        Else
            NewGarbage = NewGarbage & "INSERT INTO CompanySetup (CompanyName, Address, City, State, PinCode, Country, Email, PAN, GSTIN, TaxationMethod, Phone, Logo, Currency, CreatedBy, CreatedOn) "
            NewGarbage = NewGarbage & "VALUES (@CompanyName, @Address, @City, @State, @PinCode, @Country, @Email, @PAN, @GSTIN, @Taxation, @Phone, @Logo, @Currency, @CreatedBy, @CreatedOn)"
        End If
        ' The reader is closed before the connection is reused for the transaction's commands.
        udr.Close()
        pyConnect.Close()
        pyConnect.Open()
        ' One transaction covers the company row, AppSettings and the optional AppConfig rows. A
        ' failure in any step rolls back all earlier steps.
        vm = pyConnect.BeginTransaction
        Using SaveCommand As New SqlCeCommand
            With SaveCommand
                .Transaction = vm
                .Connection = pyConnect
                .CommandType = CommandType.Text
                .CommandText = NewGarbage
                .Parameters.AddWithValue("@CompanyName", compname)
                .Parameters.AddWithValue("@Address", compaddress)
                .Parameters.AddWithValue("@City", compcity)
                .Parameters.AddWithValue("@State", compstate)
                .Parameters.AddWithValue("@Country", compcountry)
                .Parameters.AddWithValue("@PinCode", comppin)
                .Parameters.AddWithValue("@Phone", compphone)
                .Parameters.AddWithValue("@Email", compemail)
                .Parameters.AddWithValue("@PAN", compPAN)
                .Parameters.AddWithValue("@GSTIN", compgstin)
                .Parameters.AddWithValue("@Taxation", Taxmeth)
                If NoLogoLabel.Visible = True Then
                    ' AddWithValue returns the new parameter, and its value is immediately
                    ' replaced with DBNull, so the Logo column is stored as null.
                    .Parameters.AddWithValue("@Logo", SqlDbType.Image).Value = DBNull.Value
                Else
                    .Parameters.AddWithValue("@Logo", logo)
                End If
                .Parameters.AddWithValue("@Currency", Currency)
                ' Both CreatedBy on insert and UpdatedBy on update take Defaults.CompanyName.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                ' On failure the transaction is rolled back, the connection closed, and the first
                ' 250 characters of the error logged under a label naming the step. If the
                ' rollback itself throws, that error is logged instead and the method returns at
                ' once. Every later step repeats this pattern with its own label.
                Try
                    SaveCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        vm.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Company Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If pyConnect.State = ConnectionState.Open Then
                        pyConnect.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Company Save 1")
                    Exit Sub
                End Try
            End With
        End Using

        sm = String.Empty
        ' Maps the paper size to an invoice template name, for example "58mm" gives "58mm Trend
        ' 1". Any item not listed falls back to the A4 template.
        Select Case PrintSizeComboBox.SelectedItem
            Case "A4"
                sm = "A4 Trend 4"
            Case "A5"
                sm = "A5 Classic 1"
            Case "58mm"
                sm = "58mm Trend 1"
            Case "72mm"
                sm = "72mm Trend 1"
            Case Else
                sm = "A4 Trend 4"
        End Select
        Using SaveCommand As New SqlCeCommand
            With SaveCommand
                .Transaction = vm
                .Connection = pyConnect
                .CommandType = CommandType.Text
                ' No WHERE clause, so every AppSettings row gets the company's state as TaxState
                ' and the chosen template. The step runs for both new and existing companies.
                .CommandText = "Update AppSettings SET TaxState = @TaxState, PrintInvType = @PrintInvType"
                With .Parameters
                    .AddWithValue("@TaxState", compstate)
                    .AddWithValue("@PrintInvType", sm)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        vm.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Company Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If pyConnect.State = ConnectionState.Open Then
                        pyConnect.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Company Save 2")
                    Exit Sub
                End Try
            End With
        End Using

        ' A checked box inserts a YES row with this ConfigType. An unchecked box writes nothing,
        ' so no NO row is ever created here.
        If CessCheckBox.Checked Then
            Using SaveCommand As New SqlCeCommand
                With SaveCommand
                    .Transaction = vm
                    .Connection = pyConnect
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                    With .Parameters
                        .AddWithValue("@ConfigValue", "YES")
                        .AddWithValue("@ConfigType", "ENABLE CESS")
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            vm.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Taxation Settings 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If pyConnect.State = ConnectionState.Open Then
                            pyConnect.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        ' Same insert as the cess flag, for the manufacturing option.
        If ManufacturingCheckBox.Checked Then
            Using SaveCommand As New SqlCeCommand
                With SaveCommand
                    .Transaction = vm
                    .Connection = pyConnect
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                    With .Parameters
                        .AddWithValue("@ConfigValue", "YES")
                        .AddWithValue("@ConfigType", "ENABLE MANUFACTURING")
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            vm.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Taxation Settings 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If pyConnect.State = ConnectionState.Open Then
                            pyConnect.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 2")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        ' Reached only if every step succeeded. CommitMode.Immediate flushes the changes to the
        ' database file at commit rather than deferring the flush.
        vm.Commit(CommitMode.Immediate)


        If pyConnect.State = ConnectionState.Open Then
            pyConnect.Close()
        End If

        MessageBox.Show("Company Information Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Company information saved successfully", "User", "Company Information Save")
        ' The dashboard reloads its settings through its default form instance before this form
        ' closes. By the time Closing runs, HasCompanySetup can see the committed company, so the
        ' close goes through.
        My.Forms.DashboardForm.LoadSettings()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Only numeric characters and control keys such as Backspace reach the phone box; other
    ''' keystrokes are swallowed.
    ''' </summary>
    Private Sub txtphone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PhoneTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only key filter as the phone box, for the pin code.
    ''' </summary>
    Private Sub txtpin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PinCodeTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same title-case formatting on leaving the field that save uses, so the user sees
    ''' the stored form.
    ''' </summary>
    Private Sub txtcompanyname_LostFocus(sender As Object, e As EventArgs) Handles CompanyNameTextBox.LostFocus
        CompanyNameTextBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameTextBox.Text))
    End Sub

    ''' <summary>
    ''' PAN is shown in upper case once focus leaves. Save trims but does not upper-case it again.
    ''' </summary>
    Private Sub txtPAN_LostFocus(sender As Object, e As EventArgs) Handles PanTextBox.LostFocus
        PanTextBox.Text = Trim(PanTextBox.Text).ToUpper
    End Sub

    ''' <summary>
    ''' GSTIN is upper-cased on leaving the field. Save only trims it.
    ''' </summary>
    Private Sub txtgstin_LostFocus(sender As Object, e As EventArgs) Handles GstinTextBox.LostFocus
        GstinTextBox.Text = Trim(GstinTextBox.Text).ToUpper
    End Sub

    ''' <summary>
    ''' City is title-cased and trimmed, matching what save stores.
    ''' </summary>
    Private Sub txtcity_LostFocus(sender As Object, e As EventArgs) Handles CityTextBox.LostFocus
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
    End Sub

    ''' <summary>
    ''' Lower-cases the email, matching the ToLower applied in save.
    ''' </summary>
    Private Sub txtemail_LostFocus(sender As Object, e As EventArgs) Handles EmailTextBox.LostFocus
        EmailTextBox.Text = Trim(EmailTextBox.Text).ToLower
    End Sub

    Private Sub frmfirstsetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Modifiers must equal Control exactly, so Ctrl+S triggers save but Ctrl+Shift+S does not.
        ' PerformClick runs the full save path, checks included.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Builds the city autocomplete list from every CityMaster row. The adapter's Fill opens and
    ''' closes the connection itself when it is closed, so pyConnect is not left open. It is called
    ''' from Shown, after the form is first displayed.
    ''' </summary>
    Private Sub LoadCitySuggestions()
        Dim cmd As SqlCeCommand = New SqlCeCommand("SELECT CityName FROM CityMaster", pyConnect)
        Dim dt As New DataTable
        Dim da As New SqlCeDataAdapter(cmd)
        Dim StrCol As New AutoCompleteStringCollection()
        da.Fill(dt)
        For i As Integer = 0 To dt.Rows.Count - 1
            StrCol.Add(dt.Rows(i)("CityName").ToString())
        Next
        'And add it to the autocomplete
        CityTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        CityTextBox.AutoCompleteCustomSource = StrCol
        ' Suggest mode shows matches in a drop-down without completing the text in the box, so the
        ' user still types the full city name.
        CityTextBox.AutoCompleteMode = AutoCompleteMode.Suggest

    End Sub

    ''' <summary>
    ''' A non-blank city replaces any chosen state with BillingData.GetStateByCity's result.
    ''' Whatever that returns must still match a list item to pass the save check.
    ''' </summary>
    Private Sub txtcity_Leave(sender As Object, e As EventArgs) Handles CityTextBox.Leave
        If Trim(CityTextBox.Text) <> "" Then
            StateComboBox.Text = BillingData.GetStateByCity(Trim(CityTextBox.Text))
        End If
    End Sub

    Private Sub frmfirstsetup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadCitySuggestions()
    End Sub

    ''' <summary>
    ''' Opens the terms page through the shell, which normally means the default browser.
    ''' </summary>
    Private Sub LinkTerms_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TermsLink.LinkClicked
        System.Diagnostics.Process.Start("https://vendor.example/terms-of-use/")
    End Sub

    ''' <summary>
    ''' Same as the select-logo button, except the image is scaled to fit within 253 by 113 rather
    ''' than 500 by 500.
    ''' </summary>
    Private Sub lblnologo_Click(sender As Object, e As EventArgs) Handles NoLogoLabel.Click
        Dim objDialog As New OpenFileDialog
        objDialog.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp"
        If objDialog.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Try

                Dim bmpObject As Bitmap
                Dim bmpSource As New Bitmap(objDialog.FileName)
                bmpObject = AppUtilities.ScaleImageProportionally(bmpSource, 253, 113)
                bmpSource.Dispose()
                If Not IsNothing(LogoPictureBox.Image) Then
                    LogoPictureBox.Image.Dispose()
                End If
                Dim oldImage As Image = LogoPictureBox.BackgroundImage
                LogoPictureBox.BackgroundImage = bmpObject
                If oldImage IsNot Nothing Then oldImage.Dispose()
                LogoPictureBox.Visible = True
                NoLogoLabel.Visible = False
            Catch
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Every close attempt, including the window's close button, is cancelled while
    ''' BillingData.HasCompanySetup returns False, so the form stays open until a save has
    ''' committed.
    ''' </summary>
    Private Sub frmfirstsetup_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If BillingData.HasCompanySetup() = False Then
            e.Cancel = True
            Me.Focus()
        End If
    End Sub
End Class
