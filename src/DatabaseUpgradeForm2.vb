' Lets the user choose the free lite or premium edition, with a few database probes that share one
' SQL Server Compact connection. On load, the title, logo and website and purchase links are
' filled from AppInfo, and an optional config file can force lite mode. Quick Start sets
' _exitRequested and closes the form, opening LicenseActivationForm first when lite is chosen.
' Each probe opens the shared connection and closes it before returning.
Imports System.Data.SqlServerCe
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before the constructor body, so the connection string is read once
    ''' per form instance, before InitializeComponent.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection is shared by every database method. Each one must close it before returning,
    ''' or the next Open on the still-open connection fails.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Only OnQuickStartClick sets this, just before it closes the form.
    ''' </summary>
    Dim _exitRequested As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the component container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatabaseUpgradeForm2))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TermsLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.VersionGroup = New System.Windows.Forms.GroupBox()
        Me.FullEditionInfoLabel = New System.Windows.Forms.Label()
        Me.RestorePanel = New System.Windows.Forms.Panel()
        Me.RestoreLink = New System.Windows.Forms.LinkLabel()
        Me.PurchaseLink = New System.Windows.Forms.LinkLabel()
        Me.FreeDescriptionLabel = New System.Windows.Forms.Label()
        Me.FullEditionRadio = New System.Windows.Forms.RadioButton()
        Me.LiteEditionRadio = New System.Windows.Forms.RadioButton()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.QuickStartButton = New System.Windows.Forms.Button()
        Me.HeaderPanel.SuspendLayout()
        Me.VersionGroup.SuspendLayout()
        Me.RestorePanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.WebsiteLink)
        Me.HeaderPanel.Controls.Add(Me.TitleLabel)
        Me.HeaderPanel.Controls.Add(Me.TermsLabel)
        Me.HeaderPanel.Controls.Add(Me.StatusLabel)
        Me.HeaderPanel.Controls.Add(Me.LogoBox)
        Me.HeaderPanel.Location = New System.Drawing.Point(-2, 0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(754, 100)
        Me.HeaderPanel.TabIndex = 6
        '
        'LinkWebsite
        '
        Me.WebsiteLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLink.Location = New System.Drawing.Point(427, 69)
        Me.WebsiteLink.Name = "LinkWebsite"
        Me.WebsiteLink.Size = New System.Drawing.Size(294, 15)
        Me.WebsiteLink.TabIndex = 10
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "---"
        Me.WebsiteLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.TitleLabel.Location = New System.Drawing.Point(312, 29)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(415, 40)
        Me.TitleLabel.TabIndex = 3
        Me.TitleLabel.Text = "---"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblterms
        '
        Me.TermsLabel.AutoSize = True
        Me.TermsLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TermsLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TermsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TermsLabel.Location = New System.Drawing.Point(638, 47)
        Me.TermsLabel.Name = "lblterms"
        Me.TermsLabel.Size = New System.Drawing.Size(89, 17)
        Me.TermsLabel.TabIndex = 2
        Me.TermsLabel.Text = "License Terms"
        Me.TermsLabel.Visible = False
        '
        'lblstatus
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(638, 25)
        Me.StatusLabel.Name = "lblstatus"
        Me.StatusLabel.Size = New System.Drawing.Size(89, 17)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = "License Status"
        Me.StatusLabel.Visible = False
        '
        'Label6
        '
        Me.FooterLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.Location = New System.Drawing.Point(12, 419)
        Me.FooterLabel.Name = "Label6"
        Me.FooterLabel.Size = New System.Drawing.Size(727, 47)
        Me.FooterLabel.TabIndex = 10
        Me.FooterLabel.Text = resources.GetString("Label6.Text")
        '
        'GroupBox1
        '
        Me.VersionGroup.Controls.Add(Me.FullEditionInfoLabel)
        Me.VersionGroup.Controls.Add(Me.RestorePanel)
        Me.VersionGroup.Controls.Add(Me.QuickStartButton)
        Me.VersionGroup.Controls.Add(Me.FreeDescriptionLabel)
        Me.VersionGroup.Controls.Add(Me.FullEditionRadio)
        Me.VersionGroup.Controls.Add(Me.LiteEditionRadio)
        Me.VersionGroup.Controls.Add(Me.PromptLabel)
        Me.VersionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionGroup.Location = New System.Drawing.Point(15, 106)
        Me.VersionGroup.Name = "GroupBox1"
        Me.VersionGroup.Size = New System.Drawing.Size(724, 308)
        Me.VersionGroup.TabIndex = 11
        Me.VersionGroup.TabStop = False
        Me.VersionGroup.Text = "Select Version"
        '
        'Label4
        '
        Me.FullEditionInfoLabel.ForeColor = System.Drawing.Color.DimGray
        Me.FullEditionInfoLabel.Location = New System.Drawing.Point(70, 164)
        Me.FullEditionInfoLabel.Name = "Label4"
        Me.FullEditionInfoLabel.Size = New System.Drawing.Size(552, 53)
        Me.FullEditionInfoLabel.TabIndex = 14
        Me.FullEditionInfoLabel.Text = resources.GetString("Label4.Text")
        '
        'Panel2
        '
        Me.RestorePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RestorePanel.Controls.Add(Me.RestoreLink)
        Me.RestorePanel.Controls.Add(Me.PurchaseLink)
        Me.RestorePanel.Location = New System.Drawing.Point(0, 277)
        Me.RestorePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.RestorePanel.Name = "Panel2"
        Me.RestorePanel.Size = New System.Drawing.Size(724, 30)
        Me.RestorePanel.TabIndex = 13
        '
        'LinkRestore
        '
        Me.RestoreLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RestoreLink.Location = New System.Drawing.Point(390, -1)
        Me.RestoreLink.Name = "LinkRestore"
        Me.RestoreLink.Size = New System.Drawing.Size(328, 30)
        Me.RestoreLink.TabIndex = 12
        Me.RestoreLink.TabStop = True
        Me.RestoreLink.Text = "Do you want to restore backup? Click here to restore"
        Me.RestoreLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RestoreLink.Visible = False
        '
        'LinkPurchase
        '
        Me.PurchaseLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchaseLink.Location = New System.Drawing.Point(3, -1)
        Me.PurchaseLink.Name = "LinkPurchase"
        Me.PurchaseLink.Size = New System.Drawing.Size(294, 30)
        Me.PurchaseLink.TabIndex = 11
        Me.PurchaseLink.TabStop = True
        Me.PurchaseLink.Text = "Don't have full version license? Click here to purchase"
        Me.PurchaseLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.FreeDescriptionLabel.AutoSize = True
        Me.FreeDescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.FreeDescriptionLabel.Location = New System.Drawing.Point(70, 90)
        Me.FreeDescriptionLabel.Name = "Label3"
        Me.FreeDescriptionLabel.Size = New System.Drawing.Size(552, 30)
        Me.FreeDescriptionLabel.TabIndex = 3
        Me.FreeDescriptionLabel.Text = "Free version is a no-cost, lightweight edition with limited features, designed fo" &
    "r basic to medium usage." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please note that lite edition does not include customer su" &
    "pport services."
        '
        'rbfull
        '
        Me.FullEditionRadio.AutoSize = True
        Me.FullEditionRadio.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FullEditionRadio.Location = New System.Drawing.Point(50, 138)
        Me.FullEditionRadio.Name = "rbfull"
        Me.FullEditionRadio.Size = New System.Drawing.Size(181, 23)
        Me.FullEditionRadio.TabIndex = 2
        Me.FullEditionRadio.Text = "Activate Premium Edition"
        Me.FullEditionRadio.UseVisualStyleBackColor = True
        '
        'rblimited
        '
        Me.LiteEditionRadio.AutoSize = True
        Me.LiteEditionRadio.Checked = True
        Me.LiteEditionRadio.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LiteEditionRadio.Location = New System.Drawing.Point(50, 64)
        Me.LiteEditionRadio.Name = "rblimited"
        Me.LiteEditionRadio.Size = New System.Drawing.Size(125, 23)
        Me.LiteEditionRadio.TabIndex = 1
        Me.LiteEditionRadio.TabStop = True
        Me.LiteEditionRadio.Text = "Free Lite Edition"
        Me.LiteEditionRadio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.PromptLabel.AutoSize = True
        Me.PromptLabel.Location = New System.Drawing.Point(21, 30)
        Me.PromptLabel.Name = "Label2"
        Me.PromptLabel.Size = New System.Drawing.Size(220, 15)
        Me.PromptLabel.TabIndex = 0
        Me.PromptLabel.Text = "How would you like to use the software?"
        '
        'PictureBox1
        '
        Me.LogoBox.Location = New System.Drawing.Point(26, 25)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(206, 50)
        Me.LogoBox.TabIndex = 0
        Me.LogoBox.TabStop = False
        '
        'btnsave
        '
        Me.QuickStartButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.QuickStartButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QuickStartButton.FlatAppearance.BorderSize = 0
        Me.QuickStartButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.QuickStartButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.QuickStartButton.ForeColor = System.Drawing.Color.White
        Me.QuickStartButton.Image = CType(ImageResources.IconExit18, System.Drawing.Image)
        Me.QuickStartButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QuickStartButton.Location = New System.Drawing.Point(599, 222)
        Me.QuickStartButton.Name = "btnsave"
        Me.QuickStartButton.Size = New System.Drawing.Size(111, 35)
        Me.QuickStartButton.TabIndex = 7
        Me.QuickStartButton.Text = "Quick Start"
        Me.QuickStartButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QuickStartButton.UseVisualStyleBackColor = False
        '
        'frmtrial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(751, 470)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.VersionGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtrial"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZalvoVia - Select Version"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.VersionGroup.ResumeLayout(False)
        Me.VersionGroup.PerformLayout()
        Me.RestorePanel.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents TitleLabel As Label
    Friend WithEvents TermsLabel As Label
    Friend WithEvents StatusLabel As Label
    Friend WithEvents LogoBox As PictureBox
    Friend WithEvents FooterLabel As Label
    Friend WithEvents VersionGroup As GroupBox
    Friend WithEvents FreeDescriptionLabel As Label
    Friend WithEvents FullEditionRadio As RadioButton
    Friend WithEvents LiteEditionRadio As RadioButton
    Friend WithEvents PromptLabel As Label
    ''' <summary>
    ''' WithEvents is what lets OnQuickStartClick attach through its Handles clause.
    ''' </summary>
    Friend WithEvents QuickStartButton As Button
    Friend WithEvents WebsiteLink As LinkLabel
    Friend WithEvents PurchaseLink As LinkLabel
    Friend WithEvents RestoreLink As LinkLabel
    Friend WithEvents RestorePanel As Panel
    Friend WithEvents FullEditionInfoLabel As Label

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' Replaces the designer icon with the executable's own icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = AppInfo.BusinessName & " - Select Version"
        LogoBox.Image = CType(ImageResources.ResourceManager.GetObject(AppInfo.LogoResourceName), Image)
        TitleLabel.Text = AppInfo.ProductName
        ' With IsHT, only the website link shows, with AppInfo.WebsiteText. Otherwise both links
        ' are hidden. The purchase link is hidden either way.
        If AppInfo.IsHT Then
            PurchaseLink.Visible = False
            WebsiteLink.Visible = True
            WebsiteLink.Text = AppInfo.WebsiteText
        Else
            WebsiteLink.Visible = False
            PurchaseLink.Visible = False
        End If
        Me.Text = String.Format(AppInfo.BusinessName & " {0}", My.Application.Info.Version.ToString(2))
        ' A config file containing "HT0" forces the lite edition and clears IsHT. This runs after
        ' the IsHT branch above, so those link settings were made with the earlier IsHT value; the
        ' IsLite check below hides both links again.
        If IO.File.Exists(Path.Combine(Application.StartupPath, "infomisc.config")) Then
            ' Reads the whole file and tests with an ordinal, case-sensitive Contains, so "ht0"
            ' does not match.
            If IO.File.ReadAllText(Path.Combine(Application.StartupPath, "infomisc.config")).Contains("HT0") Then
                AppInfo.IsLite = True
                AppInfo.IsHT = False
            End If
        End If
        If AppInfo.IsLite Then
            PurchaseLink.Visible = False
            WebsiteLink.Visible = False
        End If
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The designer sets Opacity to 0, and no handler shown in this form raises it.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 847336)
    End Sub

    Private Sub OnQuickStartClick(sender As Object, e As EventArgs) Handles QuickStartButton.Click
        _exitRequested = True
        ' The premium branch only closes the form, because the LimitsForm call sits in an #If
        ' False block and is never compiled.
        If LiteEditionRadio.Checked Then
            My.Forms.LicenseActivationForm.Show()
            Me.Close()
        Else
#If False Then
            My.Forms.LimitsForm.Show()
#End If
            Me.Close()
        End If
    End Sub

#Region "Database Check"

    ''' <summary>
    ''' True means the check failed. Any error, such as a missing table or an unreachable file,
    ''' returns True. An empty table still passes, because the result of Read is ignored.
    ''' </summary>
    Public Function TaxSlabsCheckFailed() As Boolean
        Try
            ' Open is inside the Try, so any failure, including opening a connection that is
            ' already open, is caught and reported as a failed check.
            _connection.Open()
            Dim str As String = "Select Name from TaxSlabs"
            Dim command As SqlCeCommand
            Dim reader As SqlCeDataReader
            command = New SqlCeCommand(str, _connection)
            reader = command.ExecuteReader
            If reader.Read Then
            End If
            reader.Close()
            _connection.Close()
            Return (False)
        Catch ex As Exception
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            Return (True)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Id of the first matching row as text. It returns an empty string when no row
    ''' matches or the Id is NULL.
    ''' </summary>
    Public Function GetUserId(UserName As String) As String
        Dim str As String
        ' Open is outside the Try, so a failure to open propagates to the caller. Once the
        ' connection is open, the Finally closes it even if the query throws.
        _connection.Open()
        Try
        str = "Select Id from UserMaster where UserName = @UserName"
        Dim command As New SqlCeCommand(str, _connection)
        command.Parameters.AddWithValue("UserName", UserName)
        Dim reader As SqlCeDataReader = command.ExecuteReader
        If reader.Read Then
            If (Not reader.Item("Id") Is DBNull.Value) Then
                ' The UserName parameter is reused to carry the Id text back to the caller.
                UserName = reader.Item("Id").ToString()
                reader.Close()
                _connection.Close()
                Return UserName
            Else
                reader.Close()
                _connection.Close()
                Return String.Empty
            End If
        Else
            reader.Close()
            _connection.Close()
            Return String.Empty
        End If
        Finally
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' True only if the connection opens. Any exception gives False and leaves the connection
    ''' closed.
    ''' </summary>
    Public Function CanConnect() As Boolean
        Try
            ' If the shared connection is already open, Open throws, and this reports False.
            _connection.Open()
            _connection.Close()
            Return (True)
        Catch exp As System.Data.SqlServerCe.SqlCeException
            Return (False)
        Catch ex As Exception
            Return (False)
        End Try
    End Function
#End Region

End Class
