''' <summary>
''' Fills the About window when it loads, taking its title, logo, tagline and website visibility
''' from AppInfo settings. It then builds a two-column DataTable of screen, memory, operating system
''' and runtime details and binds it to InfoGrid. The columns must be added before any rows, because
''' rows are added by position as Type/Value pairs. Pressing Escape returns focus to DashboardForm
''' and closes the window, and the label and link clicks open pages in the default browser.
''' </summary>
Public Class AboutForm

    ''' <summary>
    ''' Shared by loadINFOcolumn and SysReqNew and filled once per form instance; adding the same
    ''' column names again would throw a duplicate-name error.
    ''' </summary>
    Dim sysinfo As DataTable = New DataTable

    Private Sub frmabout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = "About " + AppInfo.ProductName
        Me.LogoBox.Image = CType(ImageResources.ResourceManager.GetObject(AppInfo.LogoImageName), Image)
        Me.TaglineLabel.Text = AppInfo.Tagline
        Me.CompanyLabel.Text = AppInfo.ProductName
        If AppInfo.ShowWebsite = True Then
            Me.WebsiteLink.Text = AppInfo.WebsiteUrl
        Else
            Me.WebsiteLink.Visible = False
        End If
        Me.VersionLabel.Text = "Version " + My.Application.Info.Version.ToString
        loadINFOcolumn()
        SysReqNew()
    End Sub

    Private Sub loadINFOcolumn()
        sysinfo.Columns.Add("Type", GetType(String))
        sysinfo.Columns.Add("Value", GetType(String))
    End Sub

    Private Sub SysReqNew()

        Dim height = My.Computer.Screen.Bounds.Height
        Dim width = My.Computer.Screen.Bounds.Width
        sysinfo.Rows.Add("Current Screen Resolution", width & " x " & height)

        Dim Avlotal = My.Computer.Info.TotalPhysicalMemory
        ' Bytes are divided by 1024 three times, so 17179869184 bytes shows as "16.00 GB".
        sysinfo.Rows.Add("Total Memory Available", Format((Avlotal / 1024 / 1024 / 1024), "0.00") & " GB")
        Dim Avl = My.Computer.Info.AvailablePhysicalMemory
        sysinfo.Rows.Add("Memory Available", Format((Avl / 1024 / 1024 / 1024), "0.00") & " GB")
        Dim OSFullName As String = My.Computer.Info.OSFullName
        Dim OSVersion As String = My.Computer.Info.OSVersion
        sysinfo.Rows.Add("Operating System", OSFullName.ToString + " " + OSVersion.ToString)

        ' Environment.Version gives the common language runtime version, which is not always the
        ' framework release number.
        Dim netver As Version = Environment.Version
        sysinfo.Rows.Add(".Net Framework", netver.ToString)

        ' Set before DataSource so the rows created by binding use the 35-pixel height.
        InfoGrid.RowTemplate.Height = 35
        InfoGrid.DataSource = sysinfo
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles InfoGrid.DataBindingComplete
        ' Binding selects the first cell by default, and clearing it leaves no row highlighted.
        InfoGrid.ClearSelection()
    End Sub

    Private Sub frmabout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub lblstatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicenseStatusLabel.Click
        ' The current DashboardForm.LicenseUserId is added to the end of the license status
        ' address.
        System.Diagnostics.Process.Start("https://www.licenseportal.example/app/licstatus/" & DashboardForm.LicenseUserId)
    End Sub

    Private Sub lblterms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicenseTermsLabel.Click
        System.Diagnostics.Process.Start("https://www.licenseportal.example/app/licterms/")
    End Sub

    Private Sub LinkWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        System.Diagnostics.Process.Start(AppInfo.WebsiteUrl)
    End Sub
End Class
