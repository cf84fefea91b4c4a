''' <summary>
''' Collects a licensee's billing details, checks them and, once the user confirms, opens a payment
''' page in the default browser with those details as query parameters. When the form is first
''' shown, the city box gets autocomplete suggestions from the CityMaster table through the
''' form-level connection. Leaving a field tidies its text, and leaving the city also fills in the
''' state from a lookup. Submit checks in a fixed order: required fields, a state from the list,
''' mobile format, an optional GSTIN the user may override, then internet access and a final Yes/No
''' before launching and closing.
''' </summary>
Public Class LicensePaymentForm
    Dim cn As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection is held for the whole form; City1 never opens it itself, because the data
    ''' adapter's Fill opens a closed connection and closes it again afterwards.
    ''' </summary>
    Dim con As New SqlServerCe.SqlCeConnection(cn)
    Private Sub frmlicensepayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

    End Sub
    Private Sub frmlicensepayment_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        City1()
    End Sub

    Private Sub btnprocess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        ' A blank name, address, city, state, email or mobile sends control to label a; country,
        ' pin code, GSTIN and partner code may be empty.
        If Trim(NameBox.Text) = "" Then
GoTo a
        ElseIf Trim(AddressBox.Text) = "" Then
GoTo a
        ElseIf Trim(CityBox.Text) = "" Then
GoTo a
        ElseIf Trim(StateBox.Text) = "" Then
GoTo a
        ElseIf Trim(EmailBox.Text) = "" Then
GoTo a
        ElseIf Trim(MobileBox.Text) = "" Then
GoTo a
        End If
        GoTo b
' Every required field is checked again here, so all missing ones get their error marker at once;
' for example, a blank name and a blank email show both markers.
a:      If Trim(NameBox.Text) = "" Then
            NameError.Visible = True
        Else
            NameError.Visible = False
        End If
        If Trim(AddressBox.Text) = "" Then
            AddressError.Visible = True
        Else
            AddressError.Visible = False
        End If
        If Trim(CityBox.Text) = "" Then
            CityError.Visible = True
        Else
            CityError.Visible = False
        End If
        If Trim(StateBox.Text) = "" Then
            StateError.Visible = True
        Else
            StateError.Visible = False
        End If
        If Trim(EmailBox.Text) = "" Then
            EmailError.Visible = True
        Else
            EmailError.Visible = False
        End If
        If Trim(MobileBox.Text) = "" Then
            MobileError.Visible = True
        Else
            MobileError.Visible = False
        End If
        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
' This point is reached only when all six required fields have text, so it clears any markers left
' from an earlier failed attempt.
b:      NameError.Visible = False
        AddressError.Visible = False
        CityError.Visible = False
        StateError.Visible = False
        EmailError.Visible = False
        MobileError.Visible = False
        If Trim(StateBox.Text) <> "" Then
            ' FindStringExact returns -1 when the text matches no item in the state list, ignoring
            ' case, so a state that is typed in must be one of the listed entries.
            If StateBox.FindStringExact(StateBox.Text) >= 0 Then
                StateError.Visible = False
            Else
                StateError.Visible = True
                MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateBox.Focus()
                Exit Sub
            End If
        End If
        If AppUtilities.IsValidMobileNumber(Trim(MobileBox.Text)) = False Then
            MobileError.Visible = True
            MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MobileBox.Focus()
            Exit Sub
        End If
        MobileError.Visible = False
        If Trim(GstinBox.Text) <> "" Then
            If AppUtilities.IsValidGstin(Trim(GstinBox.Text)) = False Then
                ' An invalid GSTIN does not block the request; answering Yes carries on with the
                ' value as entered.
                If (MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                    Exit Sub
                End If
            End If
        End If
        ' The values are tidied again here so that the values sent match what the Leave handlers
        ' would produce.
        NameBox.Text = AppUtilities.ToTitleCase(Trim(NameBox.Text))
        CityBox.Text = AppUtilities.ToTitleCase(Trim(CityBox.Text))
        StateBox.Text = AppUtilities.ToTitleCase(Trim(StateBox.Text))
        EmailBox.Text = EmailBox.Text.ToLower
        Dim licenseeName As String = Trim(NameBox.Text)
        Dim address As String = Trim(AddressBox.Text)
        Dim city As String = Trim(CityBox.Text)
        Dim state As String = Trim(StateBox.Text)
        Dim country As String = Trim(CountryBox.Text)
        Dim pincode As String = Trim(PinCodeBox.Text)
        Dim email As String = Trim(EmailBox.Text)
        Dim mobile As String = Trim(MobileBox.Text)
        Dim gstin As String = Trim(GstinBox.Text)
        Dim partner As String = Trim(PartnerCodeBox.Text)
        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If (MessageBox.Show("Are you sure to submit license request?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
            Dim Urllink As String
            ' Each value goes through Uri.EscapeDataString so that spaces or ampersands cannot
            ' break the query; for example, "A & B" is sent as "A%20%26%20B". An empty optional
            ' field is sent as an empty parameter such as "&gstin=".
            Urllink = "https://www.store.example/directpay/?name=" + Uri.EscapeDataString(licenseeName) + "&address=" + Uri.EscapeDataString(address) + "&city=" + Uri.EscapeDataString(city) + "&state=" + Uri.EscapeDataString(state) + "&pincode=" + Uri.EscapeDataString(pincode) + "&email=" + Uri.EscapeDataString(email) + "&mobile=" + Uri.EscapeDataString(mobile) + "&gstin=" + Uri.EscapeDataString(gstin) + "&partner=" + Uri.EscapeDataString(partner) + "&country=" + Uri.EscapeDataString(country)
            ' The form closes straight after handing the address to the system, without waiting
            ' for any result from the payment page.
            Process.Start(String.Concat(Urllink))
            Me.Close()
        End If
    End Sub
    Private Sub frmlicensepayment_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Focus moves to the dashboard's default instance before this form closes.
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Sub txtcity_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CityBox.Leave
        CityBox.Text = AppUtilities.ToTitleCase(Trim(CityBox.Text))
        If Trim(CityBox.Text) <> "" Then
            ' Any state already chosen is replaced every time a non-empty city is left, so the
            ' lookup result takes priority over a manual choice.
            StateBox.Text = BillingData.GetStateByCity(Trim(CityBox.Text))
        End If
    End Sub
    Private Sub City1()
        Dim cmd As New SqlServerCe.SqlCeCommand("SELECT CityName FROM CityMaster", con)
        Dim dt As New DataTable
        Dim da As New SqlServerCe.SqlCeDataAdapter(cmd)
        Dim autoColl As New AutoCompleteStringCollection
        ' Fill opens and closes the shared connection around the query, so the connection is
        ' closed again once the list is loaded.
        da.Fill(dt)
        For i As Integer = 0 To dt.Rows.Count - 1
            autoColl.Add(dt.Rows(i).Item("CityName").ToString)
        Next
        CityBox.AutoCompleteSource = AutoCompleteSource.CustomSource
        CityBox.AutoCompleteCustomSource = autoColl
        ' Suggest mode shows a drop-down of matching cities without filling in the rest of the
        ' word inline.
        CityBox.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub
    Sub txtpincode_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PinCodeBox.KeyPress
        ' Only digits and control keys such as Backspace get through; any other typed character is
        ' thrown away. Text that is pasted in does not pass through this check.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub
    Sub txtcontact_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MobileBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub txtcountry_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountryBox.Leave
        CountryBox.Text = AppUtilities.ToTitleCase(Trim(CountryBox.Text))
    End Sub
    Private Sub txtname_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles NameBox.Leave
        NameBox.Text = AppUtilities.ToTitleCase(Trim(NameBox.Text))
    End Sub
    Private Sub txtemail_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles EmailBox.Leave
        EmailBox.Text = Trim(EmailBox.Text).ToLower
    End Sub
    Private Sub txtgstin_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles GstinBox.Leave
        ' The GSTIN is stored in upper case, so the check on submit always sees capital letters.
        GstinBox.Text = Trim(GstinBox.Text).ToUpper
    End Sub
    Private Sub txtcode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles PartnerCodeBox.Leave
        PartnerCodeBox.Text = Trim(PartnerCodeBox.Text).ToUpper
    End Sub
    Private Sub LinkSubscriptionYearly_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("https://rzp.io/l/vendor-1year")
    End Sub
    ''' <summary>
    ''' Opens the fixed lifetime purchase page in the default browser; this link sends none of the
    ''' form's details.
    ''' </summary>
    Private Sub LinkBuyLifetime_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LifetimeSubscriptionLink.LinkClicked
        Process.Start("https://rzp.io/l/vendor-lifetime")
    End Sub
End Class
