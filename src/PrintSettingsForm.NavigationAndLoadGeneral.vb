' Drives the settings form's menu and the printing sub-links, and loads the general settings from
' the local database. Each menu or sub-link handler first writes every settings group whose
' pending flag is set, in a fixed order, and it stops the switch if the sequence or printer save
' returns False. Only after that does it restyle the menu, show one docked panel and call that
' panel's loader. LoadSettings reads the AppSettings row and a series of AppConfig rows into form
' fields, then ApplySettingImages turns those fields into checked or unchecked switch images. The
' two link fonts are created once and shared by all four print sub-links.
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports BarcodeLib
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.PointOfService
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe
Imports System.Net.NetworkInformation
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports QRCoder
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the VIRTUAL ASSISTANT setting. It is true only when the stored text is exactly YES,
    ''' and it is also true when the row or its value is missing; ApplySettingImages draws its
    ''' switch from it.
    ''' </summary>
    Dim _virtualAssistantEnabled As Boolean
    ''' <summary>
    ''' True when an AppConfig row for SALE PRICE CATALOG exists, whatever its value; the on/off
    ''' value itself is kept in _isOption15.
    ''' </summary>
    Dim _salePriceCatalogSet As Boolean
    ''' <summary>
    ''' True when an INVENTORY IDENTIFIER row exists; LoadSettings sets it together with the
    ''' identifier combo selection.
    ''' </summary>
    Dim _inventoryIdentifierSet As Boolean
    ''' <summary>
    ''' ENABLE MANUFACTURING value: false unless the stored text is exactly YES, and false when the
    ''' row or value is missing.
    ''' </summary>
    Dim _manufacturingEnabled As Boolean
    ''' <summary>
    ''' True when a QUICK ITEM ADD row exists; the on/off value goes into _quickItemAddEnabled.
    ''' </summary>
    Dim _quickItemAddSet As Boolean
    ''' <summary>
    ''' ENABLE MULTICOMPANY value, false unless stored as YES. Whether the row exists is tracked
    ''' separately in _isOption30.
    ''' </summary>
    Dim _multiCompanyEnabled As Boolean
    ''' <summary>
    ''' ENABLE IMEI value, false unless stored as YES; drives the IMEI switch image.
    ''' </summary>
    Dim _imeiEnabled As Boolean
    ''' <summary>
    ''' True when an ENABLE MULTIUNIT row exists, whatever its value.
    ''' </summary>
    Dim _multiUnitFlag As Boolean
    ''' <summary>
    ''' ENABLE MULTIUNIT value, false unless stored as YES; drives the multi-unit switch image.
    ''' </summary>
    Dim _multiUnitEnabled As Boolean
    ''' <summary>
    ''' Underlined font for the selected print sub-link. It stays Nothing until EnsureLinkFonts
    ''' first runs, and after that one instance is shared by all four links.
    ''' </summary>
    Dim _activeLinkFont As Font
    ''' <summary>
    ''' Regular-style counterpart of _activeLinkFont, created in the same call and shared by all the
    ''' unselected links.
    ''' </summary>
    Dim _inactiveLinkFont As Font

    'METHODS
    Private Sub ResetTabStyles()

        ' Returns all twelve menu items to the same dark background and white text. Each tab
        ' handler calls this and then gives only its own item the WhiteSmoke/Gray look, so exactly
        ' one item looks selected after a switch.
        ProfileToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        ProfileToolStripMenuItem.ForeColor = Color.White
        GeneralToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GeneralToolStripMenuItem.ForeColor = Color.White
        BillingToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BillingToolStripMenuItem.ForeColor = Color.White
        TaxationToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TaxationToolStripMenuItem.ForeColor = Color.White
        SequencesToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SequencesToolStripMenuItem.ForeColor = Color.White
        SMSToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SMSToolStripMenuItem.ForeColor = Color.White
        PrintingToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        PrintingToolStripMenuItem.ForeColor = Color.White
        EmailToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        EmailToolStripMenuItem.ForeColor = Color.White
        BiometricToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BiometricToolStripMenuItem.ForeColor = Color.White
        UsersToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        UsersToolStripMenuItem.ForeColor = Color.White
        BackupToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BackupToolStripMenuItem.ForeColor = Color.White
        ResetToolStripMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        ResetToolStripMenuItem.ForeColor = Color.White

    End Sub

    ''' <summary>
    ''' Creates both fonts on first use from GeneralLinkLabel's current font. Every caller runs this
    ''' before it assigns either font to a label, so the base is the label's own font and never one
    ''' of these two. Only _activeLinkFont is tested because both fields are always assigned
    ''' together.
    ''' </summary>
    Private Sub EnsureLinkFonts()
        If _activeLinkFont Is Nothing Then
            _activeLinkFont = New Font(GeneralLinkLabel.Font, FontStyle.Underline)
            _inactiveLinkFont = New Font(GeneralLinkLabel.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Shows the company profile panel. Like every main menu handler below, it first flushes the
    ''' pending groups in one fixed order: general, the second settings group, taxation, sequences,
    ''' print groups five and six, the printer group, and last the backup preferences.
    ''' </summary>
    Private Sub OnTabOneClick(sender As Object, e As EventArgs) Handles ProfileToolStripMenuItem.Click

        ' The flag is cleared only after the save call returns, so an exception thrown by the save
        ' leaves the group marked pending.
        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        ' Sequences are validated as they are saved. A False result leaves the user on the current
        ' panel with this group and every later group still pending, although the groups above are
        ' already written. Example: with groups one, three and five pending and invalid sequences,
        ' group one is saved and cleared, groups three and five stay set, and no panel changes.
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            ' A failed printer save stops the switch in the same way, after everything
            ' above has been saved. The backup preferences stay pending.
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        ' Backup preferences are written last, so they are saved only after both checks above have
        ' passed.
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ' Restyling and hiding happen only once all saves have gone through, so a refused switch
        ' leaves the old highlight and the old panel as they were.
        ResetTabStyles()
        HideAllPanels()
        ProfileToolStripMenuItem.BackColor = Color.WhiteSmoke
        ProfileToolStripMenuItem.ForeColor = Color.Gray
        ' Fill docking makes the panel take the whole free client area of its container, so each
        ' tab's panel occupies the same space.
        PanelCompany.Dock = DockStyle.Fill
        PanelCompany.Visible = True

    End Sub

    ''' <summary>
    ''' Same save sequence as the profile handler, then shows the general panel. No loader is called
    ''' here, so the general controls keep the values LoadSettings last placed in them, together
    ''' with any edits the user has made since.
    ''' </summary>
    Private Sub OnTabTwoClick(sender As Object, e As EventArgs) Handles GeneralToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        GeneralToolStripMenuItem.BackColor = Color.WhiteSmoke
        GeneralToolStripMenuItem.ForeColor = Color.Gray
        PanelGeneral.Dock = DockStyle.Fill
        PanelGeneral.Visible = True

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the billing panel and reloads its values.
    ''' </summary>
    Private Sub OnTabThreeClick(sender As Object, e As EventArgs) Handles BillingToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        BillingToolStripMenuItem.BackColor = Color.WhiteSmoke
        BillingToolStripMenuItem.ForeColor = Color.Gray
        BillingPanel.Dock = DockStyle.Fill
        BillingPanel.Visible = True
        ' AutoScroll is turned off while the horizontal bar is disabled, hidden and given a zero
        ' maximum, then turned back on. This is a common WinForms sequence for suppressing the
        ' horizontal scrollbar while keeping vertical scrolling.
        BillingPanel.AutoScroll = False
        BillingPanel.HorizontalScroll.Enabled = False
        BillingPanel.HorizontalScroll.Visible = False
        BillingPanel.HorizontalScroll.Maximum = 0
        BillingPanel.AutoScroll = True

        ' The billing values load after the pending saves above, so the loader reads what those
        ' saves just wrote, not values from before the switch.
        LoadAppSettings()

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the taxation panel and reloads it.
    ''' </summary>
    Private Sub OnTabFourClick(sender As Object, e As EventArgs) Handles TaxationToolStripMenuItem.Click
        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        TaxationToolStripMenuItem.BackColor = Color.WhiteSmoke
        TaxationToolStripMenuItem.ForeColor = Color.Gray
        TaxationPanel.Dock = DockStyle.Fill
        TaxationPanel.Visible = True

        ' The loader runs on every visit, after the saves above, so the panel reflects the stored
        ' state.
        LoadSettings2()

        ' Both currency labels are refreshed from Defaults.CurrencySymbol after the loader on
        ' every visit, so a symbol changed elsewhere shows up the next time the tab opens.
        FootwearSignLabel.Text = Defaults.CurrencySymbol
        ApparelSignLabel.Text = Defaults.CurrencySymbol

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the sequences panel and reloads it with LoadSettings3.
    ''' </summary>
    Private Sub OnTabFiveClick(sender As Object, e As EventArgs) Handles SequencesToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        SequencesToolStripMenuItem.BackColor = Color.WhiteSmoke
        SequencesToolStripMenuItem.ForeColor = Color.Gray
        SequencesPanel.Dock = DockStyle.Fill
        SequencesPanel.Visible = True

        ' This reload happens only when the switch was not refused. If the sequences did not
        ' validate, the handler has already exited and the user's unsaved entries stay on screen.
        LoadSettings3()

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the printing panel. It always opens on the General sub-view,
    ''' whichever sub-link was in use when the tab was last left.
    ''' </summary>
    Private Sub OnTabSixClick(sender As Object, e As EventArgs) Handles PrintingToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        PrintingToolStripMenuItem.BackColor = Color.WhiteSmoke
        PrintingToolStripMenuItem.ForeColor = Color.Gray
        PrintingPanel.Dock = DockStyle.Fill
        PrintingPanel.Visible = True

        ' The same styling as OnFirstSubLinkClick: General in Teal with the underlined font, the
        ' other three links grey with the regular font.
        EnsureLinkFonts()
        GeneralLinkLabel.ForeColor = Color.Teal
        GeneralLinkLabel.Font = _activeLinkFont
        DocumentLinkLabel.ForeColor = Color.Gray
        DocumentLinkLabel.Font = _inactiveLinkFont
        PrintersLinkLabel.ForeColor = Color.Gray
        PrintersLinkLabel.Font = _inactiveLinkFont
        PrintSetupLink.ForeColor = Color.Gray
        PrintSetupLink.Font = _inactiveLinkFont
        ' All four printing sub-panels are placed at this one position, so whichever is visible
        ' sits in the same spot below the links.
        PrintingGeneralPanel.Location = New Point(9, 90)
        PrintingGeneralPanel.Visible = True
        ' The General print values load after the print groups above have been flushed, so the
        ' loader sees the saved state.
        LoadSettings4()

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the SMS panel.
    ''' </summary>
    Private Sub OnTabSevenClick(sender As Object, e As EventArgs) Handles SMSToolStripMenuItem.Click
        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()

        ' HideAllTabs followed by ShowFirstTab resets the SMS area to its first tab on every
        ' visit, whatever tab was open before.
        HideAllTabs()
        ShowFirstTab()

        SMSToolStripMenuItem.BackColor = Color.WhiteSmoke
        SMSToolStripMenuItem.ForeColor = Color.Gray
        SmsPanel.Dock = DockStyle.Fill
        SmsPanel.Visible = True

        ' The balance is fetched only while _isOption118 is False; otherwise the panel is shown
        ' without a balance request.
        If _isOption118 = False Then
            FetchSmsBalance()
        End If

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the email panel; no loader runs, so its controls keep their
    ''' current values.
    ''' </summary>
    Private Sub OnTabEightClick(sender As Object, e As EventArgs) Handles EmailToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        EmailToolStripMenuItem.BackColor = Color.WhiteSmoke
        EmailToolStripMenuItem.ForeColor = Color.Gray
        EmailPanel.Dock = DockStyle.Fill
        EmailPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the biometric panel without reloading anything.
    ''' </summary>
    Private Sub OnTabNineClick(sender As Object, e As EventArgs) Handles BiometricToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        BiometricToolStripMenuItem.BackColor = Color.WhiteSmoke
        BiometricToolStripMenuItem.ForeColor = Color.Gray
        BiometricPanel.Dock = DockStyle.Fill
        BiometricPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the users panel without reloading anything.
    ''' </summary>
    Private Sub OnTabTenClick(sender As Object, e As EventArgs) Handles UsersToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        UsersToolStripMenuItem.BackColor = Color.WhiteSmoke
        UsersToolStripMenuItem.ForeColor = Color.Gray
        UsersPanel.Dock = DockStyle.Fill
        UsersPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the backup panel and reloads it.
    ''' </summary>
    Private Sub OnTabElevenClick(sender As Object, e As EventArgs) Handles BackupToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        BackupToolStripMenuItem.BackColor = Color.WhiteSmoke
        BackupToolStripMenuItem.ForeColor = Color.Gray
        BackupPanel.Dock = DockStyle.Fill
        BackupPanel.Visible = True

        ' SaveBackupPreferences runs above before this call. When backup preferences were pending,
        ' the loader therefore reads back the values just written instead of overwriting the
        ' user's edits with older ones.
        LoadBackupSettings()

    End Sub

    ''' <summary>
    ''' Same save sequence, then shows the reset panel without loading anything.
    ''' </summary>
    Private Sub OnTabTwelveClick(sender As Object, e As EventArgs) Handles ResetToolStripMenuItem.Click

        If _hasPendingTaskOne Then SaveGeneralSettings() : _hasPendingTaskOne = False
        If _hasPendingTaskTwo Then SaveSettings() : _hasPendingTaskTwo = False
        If _taxationPending Then SaveTaxationSettings() : _taxationPending = False
        If _hasPendingTaskThree Then
            If Not ValidateAndSaveSequences() Then Exit Sub
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If
        If _configChanged Then SaveBackupPreferences() : _configChanged = False
        ResetTabStyles()
        HideAllPanels()
        ResetToolStripMenuItem.BackColor = Color.WhiteSmoke
        ResetToolStripMenuItem.ForeColor = Color.Gray
        ResetPanel.Dock = DockStyle.Fill
        ResetPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Switches the printing area to its General sub-view. Only the print groups five and six and
    ''' the printer group are flushed here; the other pending flags stay set until the next main
    ''' menu switch.
    ''' </summary>
    Private Sub OnFirstSubLinkClick(sender As Object, e As EventArgs) Handles GeneralLinkLabel.Click

        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            ' If the printer save fails, the sub-panel does not change and the current
            ' one stays visible.
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If

        ' All four sub-panels are hidden first, so exactly one is visible when the handler
        ' finishes.
        PrintingGeneralPanel.Visible = False
        PrintingDocumentPanel.Visible = False
        PrintingPrintersPanel.Visible = False
        PrintingTermsPanel.Visible = False

        EnsureLinkFonts()
        ' Local references to the shared fonts. Every label receives one of the same two Font
        ' instances, and no new font is created per click.
        Dim active = _activeLinkFont
        Dim inactive = _inactiveLinkFont
        GeneralLinkLabel.ForeColor = Color.Teal
        GeneralLinkLabel.Font = active
        DocumentLinkLabel.ForeColor = Color.Gray
        DocumentLinkLabel.Font = inactive
        PrintersLinkLabel.ForeColor = Color.Gray
        PrintersLinkLabel.Font = inactive
        PrintSetupLink.ForeColor = Color.Gray
        PrintSetupLink.Font = inactive

        PrintingGeneralPanel.Location = New Point(9, 90)
        PrintingGeneralPanel.Visible = True

        ' The General print values are reloaded on every click, after the flush above.
        LoadSettings4()

    End Sub

    ''' <summary>
    ''' Switches the printing area to the document sub-view, with the same flush and the same
    ''' single-panel visibility rule as the General link.
    ''' </summary>
    Private Sub OnSecondSubLinkClick(sender As Object, e As EventArgs) Handles DocumentLinkLabel.Click

        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If

        PrintingGeneralPanel.Visible = False
        PrintingDocumentPanel.Visible = False
        PrintingPrintersPanel.Visible = False
        PrintingTermsPanel.Visible = False

        EnsureLinkFonts()
        Dim active = _activeLinkFont
        Dim inactive = _inactiveLinkFont
        DocumentLinkLabel.ForeColor = Color.Teal
        DocumentLinkLabel.Font = active
        GeneralLinkLabel.ForeColor = Color.Gray
        GeneralLinkLabel.Font = inactive
        PrintersLinkLabel.ForeColor = Color.Gray
        PrintersLinkLabel.Font = inactive
        PrintSetupLink.ForeColor = Color.Gray
        PrintSetupLink.Font = inactive

        PrintingDocumentPanel.Location = New Point(9, 90)
        PrintingDocumentPanel.Visible = True

        ' Document settings are reloaded on each visit, after any pending print groups were saved
        ' above.
        LoadDocumentSettings()

    End Sub

    ''' <summary>
    ''' The print setup link shows PrintingTermsPanel. The flush and styling are the same as for the
    ''' other sub-links, but no loader runs, so the panel keeps its current values.
    ''' </summary>
    Private Sub OnThirdSubLinkClick(sender As Object, e As EventArgs) Handles PrintSetupLink.Click

        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If

        PrintingGeneralPanel.Visible = False
        PrintingDocumentPanel.Visible = False
        PrintingPrintersPanel.Visible = False
        PrintingTermsPanel.Visible = False

        EnsureLinkFonts()
        Dim active = _activeLinkFont
        Dim inactive = _inactiveLinkFont
        PrintSetupLink.ForeColor = Color.Teal
        PrintSetupLink.Font = active
        GeneralLinkLabel.ForeColor = Color.Gray
        GeneralLinkLabel.Font = inactive
        PrintersLinkLabel.ForeColor = Color.Gray
        PrintersLinkLabel.Font = inactive
        DocumentLinkLabel.ForeColor = Color.Gray
        DocumentLinkLabel.Font = inactive

        PrintingTermsPanel.Location = New Point(9, 90)
        PrintingTermsPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Switches the printing area to the printers sub-view, with the same flush and styling as the
    ''' other sub-links.
    ''' </summary>
    Private Sub OnFourthSubLinkClick(sender As Object, e As EventArgs) Handles PrintersLinkLabel.Click

        If _hasPendingTaskFive Then SaveSettings2() : _hasPendingTaskFive = False
        If _hasPendingTaskSix Then SavePrintSettings() : _hasPendingTaskSix = False
        If _hasPendingTaskFour Then
            If Not SavePrinterSettings() Then Exit Sub
            _hasPendingTaskFour = False
        End If

        PrintingGeneralPanel.Visible = False
        PrintingDocumentPanel.Visible = False
        PrintingPrintersPanel.Visible = False
        PrintingTermsPanel.Visible = False

        EnsureLinkFonts()
        Dim active = _activeLinkFont
        Dim inactive = _inactiveLinkFont
        PrintersLinkLabel.ForeColor = Color.Teal
        PrintersLinkLabel.Font = active
        GeneralLinkLabel.ForeColor = Color.Gray
        GeneralLinkLabel.Font = inactive
        DocumentLinkLabel.ForeColor = Color.Gray
        DocumentLinkLabel.Font = inactive
        PrintSetupLink.ForeColor = Color.Gray
        PrintSetupLink.Font = inactive

        PrintingPrintersPanel.Location = New Point(9, 90)
        PrintingPrintersPanel.Visible = True

        ' The printer lists are rebuilt on every visit, after any pending printer save above has
        ' succeeded.
        RefreshPrinterLists()

    End Sub

    ''' <summary>
    ''' Reads the general settings into form fields and controls with one open connection. First
    ''' comes the AppSettings row, then one AppConfig row per ConfigType. Each AppConfig block sets
    ''' a flag recording whether the row exists and a value that is true only when the stored text
    ''' is exactly YES. The default when the row or value is missing differs per setting. Images are
    ''' applied at the end and the general group is marked clean.
    ''' </summary>
    Private Sub LoadSettings()

        ' Any company code other than COMP001 disables the multi-company panel. The check runs
        ' before the database is touched, and nothing here enables the panel again.
        If My.Forms.DashboardForm.CompanyCode <> "COMP001" Then
            MultiCompanyPanel.Enabled = False
        End If

        ' All queries share this connection. Each reader is closed before the variable is reused
        ' for the next query, and the connection is closed once after the last one.
        _connection.Open()

        Dim sql As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        ' Only the first row returned is read. If AppSettings is empty, the three fields below
        ' keep whatever values they already had.
        sql = "Select * from AppSettings"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            ' For each of the three AppSettings columns, NULL counts as enabled; otherwise the
            ' stored value goes through CBool. For example, SecureStartup 0 gives False and NULL
            ' gives True.
            If reader("SecureStartup") IsNot DBNull.Value Then
                If CBool(reader("SecureStartup")) Then
                    _isOption11 = True
                Else
                    _isOption11 = False
                End If
            Else
                _isOption11 = True
            End If

            If reader("NegativeSale") IsNot DBNull.Value Then
                If CBool(reader("NegativeSale")) Then
                    _negativeSaleEnabled = True
                Else
                    _negativeSaleEnabled = False
                End If
            Else
                _negativeSaleEnabled = True
            End If

            If reader("AppUpload") IsNot DBNull.Value Then
                If CBool(reader("AppUpload")) Then
                    _appUploadEnabled = True
                Else
                    _appUploadEnabled = False
                End If
            Else
                _appUploadEnabled = True
            End If

        End If
        reader.Close()

        sql = "Select ConfigValue from AppConfig where ConfigType = 'DELETE PASSCODE'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        ' A DELETE PASSCODE row marks the passcode as set even when its value is NULL. In that
        ' case the text box keeps its previous text, whereas a missing row clears it.
        If reader.Read Then

            _deletePasscodeSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                _txtgeneralpasscode.Text = reader("ConfigValue").ToString

            End If

        Else
            _txtgeneralpasscode.Text = ""
            _deletePasscodeSet = False
        End If
        reader.Close()

        ' The stored valuation text is selected as a combo item. A NULL value or a missing row
        ' picks index 0, so the combo must already hold at least one item when this runs.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'INVENTORY VALUATION'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _inventoryValuationSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                CmbGeneralInventoryVal.SelectedItem = reader("ConfigValue").ToString

            Else
                CmbGeneralInventoryVal.SelectedIndex = 0
            End If

        Else
            _inventoryValuationSet = False
            CmbGeneralInventoryVal.SelectedIndex = 0
        End If
        reader.Close()

        ' Same pattern as the valuation block: the stored text is selected as a combo item, and
        ' NULL or a missing row picks the first item.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'INVENTORY IDENTIFIER'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _inventoryIdentifierSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                CmbGeneralInventoryIdentifier.SelectedItem = reader("ConfigValue").ToString

            Else
                CmbGeneralInventoryIdentifier.SelectedIndex = 0
            End If

        Else
            _inventoryIdentifierSet = False
            CmbGeneralInventoryIdentifier.SelectedIndex = 0
        End If
        reader.Close()

        ' A missing row or a NULL value counts as enabled here. Only the exact text YES counts as
        ' on otherwise, so NO, yes or any other text gives False.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'VIRTUAL ASSISTANT'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _virtualAssistantSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _virtualAssistantEnabled = True
                Else
                    _virtualAssistantEnabled = False
                End If

            Else
                _virtualAssistantEnabled = True
            End If

        Else
            _virtualAssistantSet = False
            _virtualAssistantEnabled = True
        End If
        reader.Close()

        ' The UOM is assigned to the combo's Text and not selected from its items. NULL or a
        ' missing row leaves the text empty.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'DEFAULT UOM'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _defaultUomSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                CmbGeneralUom.Text = reader("ConfigValue").ToString

            Else
                CmbGeneralUom.Text = ""
            End If

        Else
            _defaultUomSet = False
            CmbGeneralUom.Text = ""
        End If
        reader.Close()

        ' The catalog switch is stored in _isOption15. It is off unless the value is exactly YES,
        ' including when the value is NULL or the row is missing.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'SALE PRICE CATALOG'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _salePriceCatalogSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _isOption15 = True
                Else
                    _isOption15 = False
                End If

            Else
                _isOption15 = False
            End If

        Else
            _salePriceCatalogSet = False
            _isOption15 = False
        End If
        reader.Close()

        ' Warranty is off unless the value is exactly YES; _warrantySet records only whether the
        ' row exists.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE WARRANTY'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _warrantySet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _warrantyEnabled = True
                Else
                    _warrantyEnabled = False
                End If

            Else
                _warrantyEnabled = False
            End If

        Else
            _warrantySet = False
            _warrantyEnabled = False
        End If
        reader.Close()

        ' _batchExpiryFlag records whether the row exists; the expiry switch is off unless the
        ' value is exactly YES.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'BATCH EXPIRY DATE'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _batchExpiryFlag = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _batchExpiryEnabled = True
                Else
                    _batchExpiryEnabled = False
                End If

            Else
                _batchExpiryEnabled = False
            End If

        Else
            _batchExpiryFlag = False
            _batchExpiryEnabled = False
        End If
        reader.Close()

        ' Manufacturing is off unless the value is exactly YES; _manufacturingSet records only
        ' whether the row exists.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE MANUFACTURING'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _manufacturingSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _manufacturingEnabled = True
                Else
                    _manufacturingEnabled = False
                End If

            Else
                _manufacturingEnabled = False
            End If

        Else
            _manufacturingSet = False
            _manufacturingEnabled = False
        End If
        reader.Close()

        ' Like the virtual assistant, quick item add counts as enabled when the row or its value
        ' is missing, and it is off only for stored text other than YES.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'QUICK ITEM ADD'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _quickItemAddSet = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _quickItemAddEnabled = True
                Else
                    _quickItemAddEnabled = False
                End If

            Else
                _quickItemAddEnabled = True
            End If

        Else
            _quickItemAddSet = False
            _quickItemAddEnabled = True
        End If
        reader.Close()

        ' _enquiryFlag records whether the row exists; enquiry is off unless the value is exactly
        ' YES.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE ENQUIRY'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _enquiryFlag = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _enquiryEnabled = True
                Else
                    _enquiryEnabled = False
                End If

            Else
                _enquiryEnabled = False
            End If

        Else
            _enquiryFlag = False
            _enquiryEnabled = False
        End If
        reader.Close()

        ' Row presence goes into _isOption30. The value is read even when the multi-company panel
        ' was disabled at the start, so the switch image still shows what is stored.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE MULTICOMPANY'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _isOption30 = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _multiCompanyEnabled = True
                Else
                    _multiCompanyEnabled = False
                End If

            Else
                _multiCompanyEnabled = False
            End If

        Else
            _isOption30 = False
            _multiCompanyEnabled = False
        End If
        reader.Close()


        ' Confirmation counts as enabled when the row or its value is missing; only stored text
        ' other than YES turns it off.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'SHOW CONFIRMATION'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _confirmationFlag = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _confirmationEnabled = True
                Else
                    _confirmationEnabled = False
                End If

            Else
                _confirmationEnabled = True
            End If

        Else
            _confirmationFlag = False
            _confirmationEnabled = True
        End If
        reader.Close()

        ' IMEI is off unless the value is exactly YES; _imeiFlag records whether the row exists.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE IMEI'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _imeiFlag = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _imeiEnabled = True
                Else
                    _imeiEnabled = False
                End If

            Else
                _imeiEnabled = False
            End If

        Else
            _imeiFlag = False
            _imeiEnabled = False
        End If
        reader.Close()

        ' Multi-unit is off unless the value is exactly YES; _multiUnitFlag records whether the
        ' row exists.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE MULTIUNIT'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader

        If reader.Read Then

            _multiUnitFlag = True

            If reader("ConfigValue") IsNot DBNull.Value Then

                If reader("ConfigValue").ToString = "YES" Then
                    _multiUnitEnabled = True
                Else
                    _multiUnitEnabled = False
                End If

            Else
                _multiUnitEnabled = False
            End If

        Else
            _multiUnitFlag = False
            _multiUnitEnabled = False
        End If
        reader.Close()

        ' The connection is closed before the images are drawn, because ApplySettingImages reads
        ' only the fields filled above.
        _connection.Close()

        ApplySettingImages()

        ' The general group is marked clean after loading, so the next tab switch does not call
        ' SaveGeneralSettings for values that were only just read.
        _hasPendingTaskOne = False

    End Sub

    ''' <summary>
    ''' Maps each loaded setting field to a checked or unchecked 20-pixel checkbox image on its
    ''' switch. It only reads fields, so it can be run again whenever those fields change.
    ''' </summary>
    Private Sub ApplySettingImages()

        ' Multi-unit image, from the ENABLE MULTIUNIT value.
        If _multiUnitEnabled = True Then
            ImgGeneralMultiUnit2.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralMultiUnit2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' The warranty switch is drawn from _warrantyEnabled, which holds the ENABLE WARRANTY value.
        If _warrantyEnabled = True Then
            ImgGeneralWarranty2.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Secure access image, from _isOption11, which LoadSettings reads from the SecureStartup
        ' column.
        If _isOption11 = True Then
            ImgGeneralSecureAccess.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralSecureAccess.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' The negative stock sale switch is drawn from _negativeSaleEnabled, which is read from
        ' NegativeSale.
        If _negativeSaleEnabled = True Then
            ImgGeneralNegativeStockSale.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralNegativeStockSale.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Android app image, from _appUploadEnabled, which is read from the AppUpload column.
        If _appUploadEnabled = True Then
            ImgGeneralAndroidApp.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralAndroidApp.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Virtual assistant image; it shows as checked when the setting's row or value is missing.
        If _virtualAssistantEnabled = True Then
            ImgGeneralVirtualAssistant.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralVirtualAssistant.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Price catalog image, from _isOption15, which holds the SALE PRICE CATALOG value.
        If _isOption15 = True Then
            ImgGeneralPriceCatalog.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralPriceCatalog.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Expiry date image, from the BATCH EXPIRY DATE value.
        If _batchExpiryEnabled = True Then
            ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' Manufacturing button image, from the ENABLE MANUFACTURING value.
        If _manufacturingEnabled = True Then
            GeneralManufacturingButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            GeneralManufacturingButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' The multi-company image shows the stored value even when LoadSettings has disabled the
        ' multi-company panel for this company code.
        If _multiCompanyEnabled = True Then
            GeneralMultiCompanyButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            GeneralMultiCompanyButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' The confirmation switch is drawn from _confirmationEnabled, the field that holds the SHOW
        ' CONFIRMATION value.
        If _confirmationEnabled = True Then
            GeneralTaskConfirmationButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            GeneralTaskConfirmationButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' IMEI image, from the ENABLE IMEI value.
        If _imeiEnabled = True Then
            ImgGeneralIMEI.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ImgGeneralIMEI.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

    End Sub

End Class
