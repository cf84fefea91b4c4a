' Loads print options from the AppSettings table and from AppConfig rows in a SQL Server Compact
' database, then lets the user change them with checkbox-image buttons, combo boxes and template
' dialogs. LoadSettings4 runs one query per setting on the shared _connection, fills the backing
' fields and controls, and then calls RefreshToggleImages2 so each button image matches its
' Boolean. Each toggle and combo-box handler updates its field (and image) together and sets
' _hasPendingTaskFive, which LoadSettings4 clears as its very last step. The _has... flags record,
' per AppConfig setting, whether a row was found.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits Form

    ''' <summary>
    ''' Backs the PRINT POS INVOICE toggle. Unlike most toggles here, it is True when the row is
    ''' missing or its value is null.
    ''' </summary>
    Dim print_pos_bill_inv_config_yes As Boolean

    ''' <summary>
    ''' Must run before the toggle handlers are meaningful, because it sets every field they flip.
    ''' The reader variable is reused: each query's reader is closed before the next ExecuteReader
    ''' on the same connection.
    ''' </summary>
    Private Sub LoadSettings4()
        ' The two panels are shown only when the dashboard reports exactly "Restaurant". For any
        ' other business type they are hidden.
        If My.Forms.DashboardForm.BusinessType = "Restaurant" Then
            Panel70.Visible = True
            Panel71.Visible = True
        Else
            Panel70.Visible = False
            Panel71.Visible = False
        End If
        _connection.Open()
        Dim sql As String = "Select PrintInvType, WatermarkText, DirectPrint from AppSettings"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, _connection)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        ' Only the first AppSettings row is read. If the table is empty, _printInvoiceType,
        ' _directPrint and the label keep whatever values they had before.
        If reader.Read Then
            If reader("PrintInvType") IsNot DBNull.Value Then
                _printInvoiceType = reader("PrintInvType").ToString
            Else
                ' With a null PrintInvType, the label shows "A4 Trend 1" as the template.
                _printInvoiceType = "A4 Trend 1"
            End If
            DocPrintSizeLinkLabel.Text = _printInvoiceType
            If reader("WatermarkText") IsNot DBNull.Value Then
                WatermarkTextBox.Text = reader("WatermarkText").ToString
            Else
                WatermarkTextBox.Text = ""
            End If
            ' A null DirectPrint counts as enabled. Only a stored false value turns direct
            ' printing off.
            If reader("DirectPrint") IsNot DBNull.Value Then
                If CBool(reader("DirectPrint")) Then
                    _directPrint = True
                Else
                    _directPrint = False
                End If
            Else
                _directPrint = True
            End If
        End If
        reader.Close()
        ' Each AppConfig block follows the same shape: read the first row whose ConfigType
        ' matches, set the _has flag from whether a row exists, then map the value. For Boolean
        ' settings, only the exact text "YES" gives True. "yes" or "Y" give False.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'PRINT PAYMENT RECEIPT'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasPaymentReceiptConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    _printPaymentReceipt = True
                Else
                    _printPaymentReceipt = False
                End If
            Else
                _printPaymentReceipt = False
            End If
        Else
            _hasPaymentReceiptConfig = False
            _printPaymentReceipt = False
        End If
        reader.Close()
        ' ConfigValue is mapped onto _paperSize as follows. "YES" becomes "Zebra/TSC", "NO"
        ' becomes "A4 Multi", and any other text is kept as is. For example, "TSC" stays "TSC",
        ' and the combo below then selects index 2.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE ZPL BARCODE'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasZplBarcodeConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    _paperSize = "Zebra/TSC"
                ElseIf reader("ConfigValue").ToString = "NO" Then
                    _paperSize = "A4 Multi"
                Else
                    _paperSize = reader("ConfigValue").ToString
                End If
            Else
                ' A row with a null value clears the flag but leaves _paperSize as it was. The
                ' Select below then works from that earlier value.
                _hasZplBarcodeConfig = False
            End If
        Else
            _hasZplBarcodeConfig = False
            _paperSize = "A4 Multi"
        End If
        reader.Close()
        ' The cases map to combo indexes: "A4 Multi" and any unknown value give 0, "Zebra/TSC" or
        ' "Zebra" give 1, and "TSC" gives 2. Setting SelectedIndex can raise OnSettingChanged,
        ' which sets the pending flag mid-load.
        Select Case _paperSize
            Case "A4 Multi"
                BarcodeEngineComboBox.SelectedIndex = 0
            Case "Zebra/TSC"
                BarcodeEngineComboBox.SelectedIndex = 1
            Case "Zebra"
                BarcodeEngineComboBox.SelectedIndex = 1
            Case "TSC"
                BarcodeEngineComboBox.SelectedIndex = 2
            Case Else
                BarcodeEngineComboBox.SelectedIndex = 0
        End Select
        reader.Close()
        ' When the row is missing or its value is null, the text box shows whatever
        ' _documentSignatory already held. Only a non-null value replaces the field.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'DOCUMENT SIGNATORY'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _documentSignatoryExists = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                _documentSignatory = reader("ConfigValue").ToString
                AuthTextBox.Text = _documentSignatory
            Else
                AuthTextBox.Text = _documentSignatory
            End If
        Else
            _documentSignatoryExists = False
            AuthTextBox.Text = _documentSignatory
        End If
        reader.Close()
        ' A missing row or a null value leaves POS invoice printing on. Only a non-"YES" value
        ' turns it off.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'PRINT POS INVOICE'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasPosInvoiceConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    print_pos_bill_inv_config_yes = True
                Else
                    print_pos_bill_inv_config_yes = False
                End If
            Else
                print_pos_bill_inv_config_yes = True
            End If
        Else
            _hasPosInvoiceConfig = False
            print_pos_bill_inv_config_yes = True
        End If
        reader.Close()
        sql = "Select ConfigValue from AppConfig where ConfigType = 'PRINT RESTRO TOKEN'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasRestroTokenConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    _printRestroToken = True
                Else
                    _printRestroToken = False
                End If
            Else
                _printRestroToken = False
            End If
        Else
            _hasRestroTokenConfig = False
            _printRestroToken = False
        End If
        reader.Close()
        ' Like the POS invoice setting, take-away KOT printing defaults to True when the row is
        ' absent or null.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'PRINT TA KOT'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasTaKotConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    _printTaKot = True
                Else
                    _printTaKot = False
                End If
            Else
                _printTaKot = True
            End If
        Else
            _hasTaKotConfig = False
            _printTaKot = True
        End If
        reader.Close()
        sql = "Select ConfigValue from AppConfig where ConfigType = 'MULTILANG ITEM NAME'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasMultilangConfig = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                If reader("ConfigValue").ToString = "YES" Then
                    _multilangItemName = True
                Else
                    _multilangItemName = False
                End If
            Else
                _multilangItemName = False
            End If
        Else
            _hasMultilangConfig = False
            _multilangItemName = False
        End If
        reader.Close()
        ' The counter is kept as text in both the text box and the field, with no numeric check. A
        ' null value leaves both unchanged while still marking the row as present.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE COUNT COUNTER'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasInvoiceCountCounter = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                CashPrintCountTextBox.Text = reader("ConfigValue").ToString
                _invoiceCountCounter = reader("ConfigValue").ToString
            End If
        Else
            _hasInvoiceCountCounter = False
        End If
        reader.Close()
        sql = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE COUNT CLIENT'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasInvoiceCountClient = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                ClientPrintCountTextBox.Text = reader("ConfigValue").ToString
                _invoiceClientCounter = reader("ConfigValue").ToString
            End If
        Else
            _hasInvoiceCountClient = False
        End If
        reader.Close()
        ' A non-null value is assigned as SelectedItem, so it is matched against the combo's
        ' items. A null or missing value falls back to the first item. Either assignment can raise
        ' OnOptionChanged.
        sql = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE ITEM GROUP'"
        cmd = New SqlCeCommand(sql, _connection)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            _hasInvoiceItemGroup = True
            If reader("ConfigValue") IsNot DBNull.Value Then
                _cmbprintinggenitemgroup.SelectedItem = reader("ConfigValue").ToString
            Else
                _cmbprintinggenitemgroup.SelectedIndex = 0
            End If
        Else
            _hasInvoiceItemGroup = False
            _cmbprintinggenitemgroup.SelectedIndex = 0
        End If
        reader.Close()
        _connection.Close()
        ' Button images are not set by the query blocks, so this call brings all six checkbox
        ' images in line with the fields just loaded.
        RefreshToggleImages2()
        ' Cleared after every combo assignment above, so that selection events raised during
        ' loading do not leave the screen marked as changed.
        _hasPendingTaskFive = False
    End Sub

    ''' <summary>
    ''' Sets each toggle button's image from its Boolean field without changing any field or the
    ''' pending flag. The click handlers below do the same per button while also flipping the value.
    ''' </summary>
    Private Sub RefreshToggleImages2()
        If _directPrint Then
            PrintPreviewButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintPreviewButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _printPaymentReceipt Then
            PrintReceiptButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintReceiptButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If print_pos_bill_inv_config_yes Then
            PrintPosBillButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintPosBillButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _multilangItemName Then
            MultiLanguageButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            MultiLanguageButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _printRestroToken Then
            _chkprintinggenprinttokeno.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            _chkprintinggenprinttokeno.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _printTaKot Then
            _chkprintinggenprinttakeawaykot.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            _chkprintinggenprinttakeawaykot.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
    End Sub

    ''' <summary>
    ''' The label text, not _printInvoiceType, holds the chosen template after this. Cancelling the dialog
    ''' keeps the label as it was and does not mark the screen changed.
    ''' </summary>
    Private Sub OnInvoiceTypeLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles DocPrintSizeLinkLabel.LinkClicked
        Dim db As PrintTemplateForm
        db = New PrintTemplateForm()
        ' The dialog is seeded with the current label text, so it opens on the template now shown
        ' rather than the one last loaded from the database.
        db.strSelectedDocType = DocPrintSizeLinkLabel.Text
        If db.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DocPrintSizeLinkLabel.Text = db.strSelectedDocType
            _hasPendingTaskFive = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the QR code setup dialog modally and ignores its result. Nothing on this form,
    ''' including the pending flag, changes afterwards.
    ''' </summary>
    Private Sub OnQrCodeSetupLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles _btnprintingQRCodeSetup.LinkClicked
        Dim db As QrCodeSetupForm
        db = New QrCodeSetupForm()
        db.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each toggle handler flips its field, swaps the button image to match, and sets the pending
    ''' flag. The field and image therefore stay paired without calling RefreshToggleImages2.
    ''' </summary>
    Private Sub OnRestroTokenToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles _chkprintinggenprinttokeno.Click
        Select Case _printRestroToken
            Case True
                _printRestroToken = False
                _chkprintinggenprinttokeno.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printRestroToken = True
                _chkprintinggenprinttokeno.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub

    Private Sub OnTaKotToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles _chkprintinggenprinttakeawaykot.Click
        Select Case _printTaKot
            Case True
                _printTaKot = False
                _chkprintinggenprinttakeawaykot.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printTaKot = True
                _chkprintinggenprinttakeawaykot.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub

    Private Sub OnDirectPrintToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPreviewButton.Click
        Select Case _directPrint
            Case True
                _directPrint = False
                PrintPreviewButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _directPrint = True
                PrintPreviewButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub

    Private Sub OnPaymentReceiptToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles PrintReceiptButton.Click
        Select Case _printPaymentReceipt
            Case True
                _printPaymentReceipt = False
                PrintReceiptButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printPaymentReceipt = True
                PrintReceiptButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub

    Private Sub OnPosInvoiceToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPosBillButton.Click
        Select Case print_pos_bill_inv_config_yes
            Case True
                print_pos_bill_inv_config_yes = False
                PrintPosBillButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                print_pos_bill_inv_config_yes = True
                PrintPosBillButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub

    ''' <summary>
    ''' Any change of the barcode engine selection marks the screen changed, including changes made
    ''' by LoadSettings4 before it resets the flag.
    ''' </summary>
    Private Sub OnSettingChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BarcodeEngineComboBox.SelectedIndexChanged
        _hasPendingTaskFive = True
    End Sub

    ''' <summary>
    ''' Fires both for user choices and for the SelectedItem or SelectedIndex set in LoadSettings4.
    ''' The final reset in LoadSettings4 cancels the latter.
    ''' </summary>
    Private Sub OnOptionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbprintinggenitemgroup.SelectedIndexChanged
        _hasPendingTaskFive = True
    End Sub

    ''' <summary>
    ''' Flips the multilanguage item-name setting. The field defaults to False when its row is
    ''' missing or null.
    ''' </summary>
    Private Sub OnMultilangToggleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles MultiLanguageButton.Click
        Select Case _multilangItemName
            Case True
                _multilangItemName = False
                MultiLanguageButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _multilangItemName = True
                MultiLanguageButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _hasPendingTaskFive = True
    End Sub
End Class
