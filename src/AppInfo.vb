''' <summary>
''' The program's names, edition and links as its windows and messages show them. LoadBranding takes
''' the names from the program's own assembly title, product and description. The links lead to the
''' program's folder on this machine, and none of them off it.
''' </summary>
Module AppInfo
    Friend ProductName As String = String.Empty
    Friend ProductTitle As String = String.Empty
    Friend AppName As String = String.Empty
    Friend ApplicationTitle As String = String.Empty
    Friend BusinessName As String = String.Empty
    Friend Tagline As String = String.Empty
    ''' <summary>
    ''' Empty for the standard edition. It is appended to the program name sent to the online services.
    ''' </summary>
    Friend Edition As String = String.Empty
    Friend IsLite As Boolean = False
    Friend IsHT As Boolean = False
    Friend ResellerVisible As Boolean = False
    Friend ShowWebsite As Boolean = False
    Friend LogoResourceName As String = "logo"
    Friend LogoImageName As String = "logo-transparent"
    Friend WebsiteText As String = String.Empty
    Friend WebsiteUrl As String = Application.StartupPath
    Friend HelpUrl As String = Application.StartupPath
    Friend ruc As String = Application.StartupPath
    ''' <summary>
    ''' Help file of the service error messages: none.
    ''' </summary>
    Friend ErrorHelpUrl As String = String.Empty
    ''' <summary>
    ''' The link under the "Created and sent using" line of sent e-mails: none.
    ''' </summary>
    Friend ProductUrl As String = String.Empty

    Public Sub LoadBranding()
        ApplicationTitle = My.Application.Info.Title
        AppName = My.Application.Info.Title
        ProductTitle = My.Application.Info.Title
        ProductName = My.Application.Info.ProductName
        BusinessName = My.Application.Info.ProductName
        Tagline = My.Application.Info.Description
    End Sub
End Module
