' Builds the settings form's startup view and holds the SMS-related controls, which are declared
' WithEvents so handlers in this class can bind to them with Handles clauses. On Load the form
' takes its icon from the running executable and styles its menu with a custom colour table. It
' then fills the unit list and shows the General panel only when UserRights.IsRestrictedMode is
' True; otherwise it just shows the access-denied warning. The dashboard can ask for the backup
' view by setting its DocumentType, which the load path consumes once and acts on with a simulated
' menu click.
Partial Public Class PrintSettingsForm
    Inherits Form

    Friend WithEvents SmsBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents SmsBuyButton As System.Windows.Forms.Button
    Friend WithEvents CreditPurchaseCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CreditPurchaseLabel As System.Windows.Forms.Label
    Friend WithEvents CreditPurchasePanel As System.Windows.Forms.Panel
    Friend WithEvents SendInvoiceDueCheck As CheckBox
    Friend WithEvents SendInvoiceCheck As CheckBox
    Friend WithEvents SendInvoiceLabel As Label
    Friend WithEvents SendInvoiceDueLabel As Label
    Friend WithEvents SendInvoiceEventLink As LinkLabel
    Friend WithEvents SendInvoiceDueEventLink As LinkLabel
    Friend WithEvents SendCustomerBalanceEventLink As LinkLabel
    Friend WithEvents SendCustomerBalanceCheck As CheckBox
    Friend WithEvents SmsBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SmsLoadingImage As PictureBox
    Friend WithEvents SmsPreferencesLink As LinkLabel
    Friend WithEvents RefreshCreditLink As LinkLabel
    Friend WithEvents SmsSalePanel As Panel
    Friend WithEvents SmsMiscLabel As Label
    Friend WithEvents SmsCrmLabel As Label
    Friend WithEvents SmsStaffLabel As Label
    Friend WithEvents SmsSaleLabel As Label
    Friend WithEvents SmsEventsPanel As Panel
    Friend WithEvents SendProformaCheck As CheckBox
    Friend WithEvents ProformaLabel As Label
    Friend WithEvents SmsMiscPanel As Panel
    Friend WithEvents SendSaleOrderCheck As CheckBox
    Friend WithEvents SaleOrderLabel As Label
    Friend WithEvents SendDeliveryCheck As CheckBox
    Friend WithEvents SendQuotationCheck As CheckBox
    Friend WithEvents QuotationLabel As Label
    Friend WithEvents SendPayrecCheck As CheckBox
    Friend WithEvents PayrecLabel As Label
    Friend WithEvents SendPointsEarnedCheck As CheckBox
    Friend WithEvents PointsEarnedLabel As Label
    Friend WithEvents SmsStaffPanel As Panel
    Friend WithEvents SendStaffOnboardCheck As CheckBox
    Friend WithEvents StaffOnboardLabel As Label
    Friend WithEvents SendStaffSalaryCheck As CheckBox
    Friend WithEvents StaffSalaryLabel As Label
    Friend WithEvents SendAnnivCheck As CheckBox
    Friend WithEvents AnnivLabel As Label
    Friend WithEvents SendStaffBirthdayCheck As CheckBox
    Friend WithEvents StaffBirthdayLabel As Label
    Friend WithEvents SmsCustomerPanel As Panel
    Friend WithEvents SendCustomerAnnivCheck As CheckBox
    Friend WithEvents SendCustomerBirthdayCheck As CheckBox

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        MenuStrip1.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable())

        ' Nothing is loaded on the other branch: the unit list, settings and company setup stay
        ' unfilled and only the warning is shown.
        If UserRights.IsRestrictedMode = True Then
            ' Set before LoadUnitList and ShowDefaultView run, so any code that reads _isLoaded
            ' during those calls already sees True.
            _isLoaded = True
            LoadUnitList()
            ShowDefaultView()
            Me.ResumeLayout()

            ' The request is cleared before the click, so one "BACKUP LOCATION" request redirects
            ' to the backup view only once and a later load opens on General.
            If My.Forms.DashboardForm.DocumentType = "BACKUP LOCATION" Then
                My.Forms.DashboardForm.DocumentType = String.Empty
                BackupToolStripMenuItem.PerformClick()
            End If
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub LoadUnitList()
        ' Both ValueMember and DisplayMember are UnitName, so the combo's selected value is the
        ' same string the user sees.
        CmbGeneralUom.DataSource = BillingData.LoadLookupTable("unit")
        CmbGeneralUom.ValueMember = "UnitName"
        CmbGeneralUom.DisplayMember = "UnitName"
        ' After the data binding, the text is blanked so the combo starts with no unit shown.
        CmbGeneralUom.Text = ""

    End Sub

    Private Sub ShowDefaultView()
        ' Styles are reset and every panel hidden before General is highlighted and shown, so only
        ' one tab looks active. LoadSettings and LoadCompanySetup run after the panel is visible.
        ResetTabStyles()
        HideAllPanels()
        GeneralToolStripMenuItem.BackColor = Color.WhiteSmoke
        GeneralToolStripMenuItem.ForeColor = Color.Gray
        PanelGeneral.Dock = DockStyle.Fill
        PanelGeneral.Visible = True
        Panel2.Visible = True
        LoadSettings()
        LoadCompanySetup()
    End Sub

    ''' <summary>
    ''' Each panel switch calls this first so that the caller leaves exactly one of these panels
    ''' visible.
    ''' </summary>
    Private Sub HideAllPanels()
        PanelCompany.Visible = False
        PanelGeneral.Visible = False
        BillingPanel.Visible = False
        SequencesPanel.Visible = False
        PrintingPanel.Visible = False
        SmsPanel.Visible = False
        EmailPanel.Visible = False
        UsersPanel.Visible = False
        BackupPanel.Visible = False
        BiometricPanel.Visible = False
        ResetPanel.Visible = False
        TaxationPanel.Visible = False
        PrintingGeneralPanel.Visible = False
        PrintingDocumentPanel.Visible = False
        PrintingPrintersPanel.Visible = False
        PrintingTermsPanel.Visible = False
    End Sub

End Class
