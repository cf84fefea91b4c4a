' Manages point-of-sale receipt printing options stored in the PoSSettings table, through two
' panels that fill the form one at a time. The settings panel holds the printer name and print
' flags, and the templates panel holds company name, address, terms and footer text with bold and
' centre flags. Each menu item switches the visible panel and reloads its fields from the first
' row PoSSettings returns, using the shared conntest connection. Each save button checks
' UserRights and asks for confirmation. It then probes for an existing row and runs an UPDATE or
' an INSERT inside a transaction on its own connection.
Imports System.Data.SqlServerCe

Public Class PosManagerForm

    ''' <summary>
    ''' Read once when the form is created; both the shared conntest connection and each save's
    ''' private connection are built from it.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by the two loaders and the row-existence probes; each opens it, runs one query and
    ''' closes it again, so these uses must not overlap.
    ''' </summary>
    Dim conntest As New SqlCeConnection(constr)

    Sub New()
        InitializeComponent()
    End Sub
#Region "Base Subs and Events"

    ''' <summary>
    ''' Runs loadsettings last, so the settings panel is what the form shows when it first opens.
    ''' </summary>
    Private Sub frmposmanager_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form takes the icon associated with the running executable, so it matches the
        ' application's own icon.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The navigation menu is drawn by the professional renderer using the colours supplied by
        ' CustomColorTable.
        NavMenu.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable())

        loadsettings()

    End Sub
#End Region

    ''' <summary>
    ''' Called on form load and from SettingsMenuItem, so returning to the settings view always
    ''' rereads the database and replaces any unsaved edits in that panel.
    ''' </summary>
    Private Sub loadsettings()

        ' The active menu item gets WhiteSmoke on black text and the other item the dark blue on
        ' white; InvoiceMenuItem_Click applies the mirror image of these colours.
        SettingsMenuItem.BackColor = Color.WhiteSmoke
        SettingsMenuItem.ForeColor = Color.Black
        ' The templates panel is hidden before the settings panel is docked to Fill, so only one
        ' panel occupies the content area.
        TemplatesPanel.Visible = False
        SettingsPanel.Dock = DockStyle.Fill
        SettingsPanel.Visible = True
        InvoiceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        InvoiceMenuItem.ForeColor = Color.White

        loadsettingsdata()

    End Sub

    ''' <summary>
    ''' Copies the printer name and the four print flags from PoSSettings into the settings panel
    ''' controls.
    ''' </summary>
    Private Sub loadsettingsdata()

        conntest.Open()

        Dim cmdloadsettings As String = "Select * from PoSSettings"
        Dim cmdexecnonquery As SqlCeCommand = New SqlCeCommand(cmdloadsettings, conntest)
        Dim reader As SqlCeDataReader = cmdexecnonquery.ExecuteReader()
        ' Only the first row returned is read; if the table is empty, every control keeps whatever
        ' value it already had.
        If reader.Read Then

            ' Each column is tested for DBNull separately; a null value leaves its control
            ' unchanged rather than clearing it.
            If reader("LDN") IsNot DBNull.Value Then
                PrinterNameTextBox.Text = reader("LDN").ToString
            End If

            If reader("PrintDocType") IsNot DBNull.Value Then
                ' CBool turns the stored value into the check state, so a stored true (or 1)
                ' checks the box and false (or 0) clears it.
                If CBool(reader("PrintDocType")) Then
                    PrintDocTypeCheckBox.Checked = True
                Else
                    PrintDocTypeCheckBox.Checked = False
                End If
            End If

            If reader("PrintOperatorName") IsNot DBNull.Value Then
                If CBool(reader("PrintOperatorName")) Then
                    PrintOperatorCheckBox.Checked = True
                Else
                    PrintOperatorCheckBox.Checked = False
                End If
            End If

            If reader("PrintTime") IsNot DBNull.Value Then
                If CBool(reader("PrintTime")) Then
                    PrintTimeCheckBox.Checked = True
                Else
                    PrintTimeCheckBox.Checked = False
                End If
            End If

            If reader("Active") IsNot DBNull.Value Then
                If CBool(reader("Active")) Then
                    ActiveCheckBox.Checked = True
                Else
                    ActiveCheckBox.Checked = False
                End If
            End If

        End If
        ' The reader is closed before the shared connection so the connection can be closed and
        ' later reopened cleanly.
        reader.Close()

        conntest.Close()

    End Sub

    ''' <summary>
    ''' Reselecting the settings item reloads the panel from the database.
    ''' </summary>
    Private Sub SettingsMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsMenuItem.Click

        loadsettings()

    End Sub

    ''' <summary>
    ''' Shows the templates panel with the mirrored menu colours, then fills it from the database.
    ''' </summary>
    Private Sub InvoiceMenuItem_Click(sender As Object, e As EventArgs) Handles InvoiceMenuItem.Click

        InvoiceMenuItem.BackColor = Color.WhiteSmoke
        InvoiceMenuItem.ForeColor = Color.Black
        SettingsPanel.Visible = False
        TemplatesPanel.Dock = DockStyle.Fill
        TemplatesPanel.Visible = True
        SettingsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SettingsMenuItem.ForeColor = Color.White

        loadtemplatesdata()

    End Sub

    ''' <summary>
    ''' Runs the same query as loadsettingsdata but reads the receipt-template columns of the first
    ''' row into the templates panel.
    ''' </summary>
    Private Sub loadtemplatesdata()

        conntest.Open()

        Dim cmdloadtemplates As String = "Select * from PoSSettings"
        Dim cmdexecnonquery As SqlCeCommand = New SqlCeCommand(cmdloadtemplates, conntest)
        Dim reader As SqlCeDataReader = cmdexecnonquery.ExecuteReader()
        If reader.Read Then

            ' The same null rule applies to every column here: a DBNull value leaves the existing
            ' text or check state in place.
            If reader("CompanyName") IsNot DBNull.Value Then
                CompanyTextBox.Text = reader("CompanyName").ToString
            End If

            If reader("IsCompanyNameBold") IsNot DBNull.Value Then
                If CBool(reader("IsCompanyNameBold")) Then
                    CompanyBoldCheckBox.Checked = True
                Else
                    CompanyBoldCheckBox.Checked = False
                End If
            End If

            If reader("IsCompanyNameCenter") IsNot DBNull.Value Then
                If CBool(reader("IsCompanyNameCenter")) Then
                    CompanyCenterCheckBox.Checked = True
                Else
                    CompanyCenterCheckBox.Checked = False
                End If
            End If

            If reader("CompanyAddress") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("CompanyAddress").ToString
            End If

            If reader("IsCompanyAddressBold") IsNot DBNull.Value Then
                If CBool(reader("IsCompanyAddressBold")) Then
                    AddressBoldCheckBox.Checked = True
                Else
                    AddressBoldCheckBox.Checked = False
                End If
            End If

            If reader("IsCompanyAddressCenter") IsNot DBNull.Value Then
                If CBool(reader("IsCompanyAddressCenter")) Then
                    AddressCenterCheckBox.Checked = True
                Else
                    AddressCenterCheckBox.Checked = False
                End If
            End If

            If reader("InvoiceTerms") IsNot DBNull.Value Then
                TermsTextBox.Text = reader("InvoiceTerms").ToString
            End If

            If reader("IsInvoiceTermsBold") IsNot DBNull.Value Then
                If CBool(reader("IsInvoiceTermsBold")) Then
                    TermsBoldCheckBox.Checked = True
                Else
                    TermsBoldCheckBox.Checked = False
                End If
            End If

            If reader("IsInvoiceTermsCenter") IsNot DBNull.Value Then
                If CBool(reader("IsInvoiceTermsCenter")) Then
                    TermsCenterCheckBox.Checked = True
                Else
                    TermsCenterCheckBox.Checked = False
                End If
            End If

            If reader("FooterNote") IsNot DBNull.Value Then
                FooterTextBox.Text = reader("FooterNote").ToString
            End If

            If reader("IsFooterNoteBold") IsNot DBNull.Value Then
                If CBool(reader("IsFooterNoteBold")) Then
                    FooterBoldCheckBox.Checked = True
                Else
                    FooterBoldCheckBox.Checked = False
                End If
            End If

            If reader("IsFooterNoteCenter") IsNot DBNull.Value Then
                If CBool(reader("IsFooterNoteCenter")) Then
                    FooterCenterCheckBox.Checked = True
                Else
                    FooterCenterCheckBox.Checked = False
                End If
            End If

        End If
        ' Reader first, then connection, matching the order in loadsettingsdata.
        reader.Close()

        conntest.Close()

    End Sub

    ''' <summary>
    ''' Saves the printer name and print flags after a rights check and a Yes/No confirmation.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Saving continues only when UserRights.IsRestrictedMode is True; otherwise the
        ' access-denied message is shown and nothing is written.
        If Not UserRights.IsRestrictedMode Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Answering No leaves the method with nothing written; only Yes reaches the save code.
        Dim upsettings As DialogResult = MessageBox.Show("Are you sure to update PoS printer settings?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If upsettings = DialogResult.No Then
            Exit Sub
        Else

            ' The printer name is stored without surrounding spaces; an empty name is accepted.
            Dim ldn As String = Trim(PrinterNameTextBox.Text)
            Dim printdoctype As Boolean = False
            Dim printoperatorname As Boolean = False
            Dim printtime As Boolean = False
            Dim printeractive As Boolean = False

            ' The four flags mirror the check boxes exactly; each starts False and is set from its
            ' box.
            If PrintDocTypeCheckBox.Checked = True Then
                printdoctype = True
            Else
                printdoctype = False
            End If

            If PrintOperatorCheckBox.Checked = True Then
                printoperatorname = True
            Else
                printoperatorname = False
            End If

            If PrintTimeCheckBox.Checked = True Then
                printtime = True
            Else
                printtime = False
            End If

            If ActiveCheckBox.Checked = True Then
                printeractive = True
            Else
                printeractive = False
            End If

            ' Holds either the UPDATE or the INSERT text, chosen by the probe below.
            Dim cmdin As String = String.Empty

            conntest.Open()
            ' The probe decides the statement: any row makes it an UPDATE, an empty table an
            ' INSERT. For example, the first save on an empty table inserts one row, and every
            ' later save updates it.
            Dim cmdselect As String = "Select Id from PoSSettings"
            Dim cmdexenonqry As SqlCeCommand = New SqlCeCommand(cmdselect, conntest)
            Dim reader As SqlCeDataReader = cmdexenonqry.ExecuteReader()
            If reader.Read Then
                ' The UPDATE has no WHERE clause, so it sets these columns on every row of
                ' PoSSettings.
                cmdin = cmdin + "UPDATE PoSSettings SET LDN = @LDN, PrintDocType = @PrintDocType, PrintOperatorName = @PrintOperatorName, PrintTime = @PrintTime, Active = @Active"
            Else
                cmdin = cmdin + "INSERT INTO PoSSettings (LDN, PrintDocType, PrintOperatorName, PrintTime, Active) "
                cmdin = cmdin + "VALUES (@LDN, @PrintDocType, @PrintOperatorName, @PrintTime, @Active)"
            End If
            ' The probe's reader and connection are closed before the write connection opens,
            ' leaving conntest free for the next load.
            reader.Close()
            conntest.Close()

            ' The Using blocks dispose the command and connection on every path out, including the
            ' Exit Sub lines in the error handling.
            Using connection As New SqlCeConnection(constr)

                connection.Open()
                ' The write runs in a transaction so a failed statement can be rolled back instead
                ' of leaving a partial change.
                Dim myTrans As SqlCeTransaction = connection.BeginTransaction()
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = myTrans
                    cmd.Connection = connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = cmdin

                    With cmd
                        ' The parameter names match the placeholders in both the UPDATE and the
                        ' INSERT text, so one parameter set serves either statement.
                        .Parameters.AddWithValue("@LDN", ldn)
                        .Parameters.AddWithValue("@PrintDocType", printdoctype)
                        .Parameters.AddWithValue("@PrintOperatorName", printoperatorname)
                        .Parameters.AddWithValue("@PrintTime", printtime)
                        .Parameters.AddWithValue("@Active", printeractive)

                        Try

                            cmd.ExecuteNonQuery()
                            ' CommitMode.Immediate makes SQL Server Compact flush the commit to
                            ' the database file at once instead of deferring it.
                            myTrans.Commit(CommitMode.Immediate)
                            connection.Close()
                            ' The success entry is logged only after the commit has returned, so
                            ' it records data that was actually stored.
                            DatabaseLogging.LogEvent("PoS settings updated successfully", "User", "PoS Settings Save")
                            MessageBox.Show("PoS Settings Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Catch ex As Exception

                            ' If the rollback itself throws, its error is logged and the method
                            ' exits, so the original exception is not logged in that case.
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Settings Save RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            connection.Close()
                            ' Only the first 250 characters of the exception text are written to
                            ' the log.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Settings Save")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub

                        End Try

                    End With
                End Using
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Saves the receipt template after a rights check, required-field validation and a
    ''' confirmation, using the same probe-then-write pattern as SaveButton_Click.
    ''' </summary>
    Private Sub SaveTemplatesButton_Click(sender As Object, e As EventArgs) Handles SaveTemplatesButton.Click

        ' The same rights rule as the printer settings save: the save continues only when
        ' IsRestrictedMode is True.
        If Not UserRights.IsRestrictedMode Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Company name, address and terms are required after trimming; the footer note may be
        ' empty.
        If Trim(CompanyTextBox.Text) = "" OrElse Trim(AddressTextBox.Text) = "" OrElse Trim(TermsTextBox.Text) = "" Then

            ' Each required field gets its own error icon, so only the blank ones are flagged. For
            ' example, a filled company name with a blank address and blank terms shows two icons.
            If Trim(CompanyTextBox.Text) = "" Then
                CompanyErrorIcon.Visible = True
            Else
                CompanyErrorIcon.Visible = False
            End If

            If Trim(AddressTextBox.Text) = "" Then
                AddressErrorIcon.Visible = True
            Else
                AddressErrorIcon.Visible = False
            End If

            If Trim(TermsTextBox.Text) = "" Then
                TermsErrorIcon.Visible = True
            Else
                TermsErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' A valid entry clears any icons left from an earlier failed attempt.
            CompanyErrorIcon.Visible = False
            AddressErrorIcon.Visible = False
            TermsErrorIcon.Visible = False
        End If

        ' As with the printer settings, only Yes continues to the save code.
        Dim uptemplate As DialogResult = MessageBox.Show("Are you sure to update receipt template?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If uptemplate = DialogResult.No Then
            Exit Sub
        Else

            ' All text values are trimmed before storage, so the saved text matches what
            ' validation checked.
            Dim compname As String = Trim(CompanyTextBox.Text)
            Dim compnamebold As Boolean = False
            Dim compnamecenter As Boolean = False
            Dim compaddress As String = Trim(AddressTextBox.Text)
            Dim compaddressbold As Boolean = False
            Dim compaddresscenter As Boolean = False
            Dim terms As String = Trim(TermsTextBox.Text)
            Dim termsbold As Boolean = False
            Dim termscenter As Boolean = False
            Dim footer As String = Trim(FooterTextBox.Text)
            Dim footerbold As Boolean = False
            Dim footercenter As Boolean = False

            ' The eight formatting flags copy the check states one for one.
            If CompanyBoldCheckBox.Checked = True Then
                compnamebold = True
            Else
                compnamebold = False
            End If

            If CompanyCenterCheckBox.Checked = True Then
                compnamecenter = True
            Else
                compnamecenter = False
            End If

            If AddressBoldCheckBox.Checked = True Then
                compaddressbold = True
            Else
                compaddressbold = False
            End If

            If AddressCenterCheckBox.Checked = True Then
                compaddresscenter = True
            Else
                compaddresscenter = False
            End If

            If TermsBoldCheckBox.Checked = True Then
                termsbold = True
            Else
                termsbold = False
            End If

            If TermsCenterCheckBox.Checked = True Then
                termscenter = True
            Else
                termscenter = False
            End If

            If FooterBoldCheckBox.Checked = True Then
                footerbold = True
            Else
                footerbold = False
            End If

            If FooterCenterCheckBox.Checked = True Then
                footercenter = True
            Else
                footercenter = False
            End If

            Dim cmdin As String = String.Empty

            conntest.Open()
            ' Same existence probe as SaveButton_Click: any row means UPDATE, none means INSERT.
            Dim cmdselect As String = "Select Id from PoSSettings"
            Dim cmdexenonqry As SqlCeCommand = New SqlCeCommand(cmdselect, conntest)
            Dim reader As SqlCeDataReader = cmdexenonqry.ExecuteReader()
            If reader.Read Then
                ' No WHERE clause, so the template columns are set on every row of the table.
                cmdin = cmdin + "UPDATE PoSSettings SET CompanyName = @CompanyName, IsCompanyNameBold = @IsCompanyNameBold, IsCompanyNameCenter = @IsCompanyNameCenter, CompanyAddress = @CompanyAddress, IsCompanyAddressBold = @IsCompanyAddressBold, IsCompanyAddressCenter = @IsCompanyAddressCenter, InvoiceTerms = @InvoiceTerms, IsInvoiceTermsBold = @IsInvoiceTermsBold, IsInvoiceTermsCenter = @IsInvoiceTermsCenter, FooterNote = @FooterNote, IsFooterNoteBold = @IsFooterNoteBold, IsFooterNoteCenter = @IsFooterNoteCenter"
            Else
                ' The INSERT supplies only the template columns; the printer columns are not given
                ' here and are filled later by the printer settings save's UPDATE on the same row.
                cmdin = cmdin + "INSERT INTO PoSSettings (CompanyName, IsCompanyNameBold, IsCompanyNameCenter, CompanyAddress, IsCompanyAddressBold, IsCompanyAddressCenter, InvoiceTerms, IsInvoiceTermsBold, IsInvoiceTermsCenter, FooterNote, IsFooterNoteBold, IsFooterNoteCenter) "
                cmdin = cmdin + "VALUES (@CompanyName, @IsCompanyNameBold, @IsCompanyNameCenter, @CompanyAddress, @IsCompanyAddressBold, @IsCompanyAddressCenter, @InvoiceTerms, @IsInvoiceTermsBold, @IsInvoiceTermsCenter, @FooterNote, @IsFooterNoteBold, @IsFooterNoteCenter)"
            End If
            reader.Close()
            conntest.Close()

            Using connection As New SqlCeConnection(constr)

                connection.Open()
                Dim myTrans As SqlCeTransaction = connection.BeginTransaction()
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = myTrans
                    cmd.Connection = connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = cmdin

                    With cmd
                        ' Placeholder names match both statement texts, so the same twelve
                        ' parameters work for UPDATE and INSERT.
                        .Parameters.AddWithValue("@CompanyName", compname)
                        .Parameters.AddWithValue("@IsCompanyNameBold", compnamebold)
                        .Parameters.AddWithValue("@IsCompanyNameCenter", compnamecenter)
                        .Parameters.AddWithValue("@CompanyAddress", compaddress)
                        .Parameters.AddWithValue("@IsCompanyAddressBold", compaddressbold)
                        .Parameters.AddWithValue("@IsCompanyAddressCenter", compaddresscenter)
                        .Parameters.AddWithValue("@InvoiceTerms", terms)
                        .Parameters.AddWithValue("@IsInvoiceTermsBold", termsbold)
                        .Parameters.AddWithValue("@IsInvoiceTermsCenter", termscenter)
                        .Parameters.AddWithValue("@FooterNote", footer)
                        .Parameters.AddWithValue("@IsFooterNoteBold", footerbold)
                        .Parameters.AddWithValue("@IsFooterNoteCenter", footercenter)

                        Try

                            cmd.ExecuteNonQuery()
                            ' Immediate commit mode flushes the change to the file before the
                            ' success message appears.
                            myTrans.Commit(CommitMode.Immediate)
                            connection.Close()
                            DatabaseLogging.LogEvent("PoS receipt template updated successfully", "User", "PoS Template Save")
                            MessageBox.Show("PoS Receipt Template Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Catch ex As Exception

                            ' A failed rollback is logged under its own source name and ends the
                            ' method before the original error is logged.
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Template Save RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Template Save")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub

                        End Try

                    End With
                End Using
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Pressing Escape closes the form; Handled stops further processing of the key.
    ''' </summary>
    Private Sub frmposmanager_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the live character count of the address and colours it red above 800. For example, 801
    ''' characters shows red and 800 shows green. The save code does not check this count.
    ''' </summary>
    Private Sub AddressTextBox_TextChanged(sender As Object, e As EventArgs) Handles AddressTextBox.TextChanged

        Dim addchars As Integer = AddressTextBox.Text.Count
        If addchars > 800 Then
            AddressCharCountLabel.ForeColor = Color.Red
        Else
            AddressCharCountLabel.ForeColor = Color.Green
        End If
        AddressCharCountLabel.Text = addchars.ToString

    End Sub

    ''' <summary>
    ''' Same counter for the terms box with a limit of 2000: 2000 characters shows green and 2001
    ''' shows red. The count only colours the label.
    ''' </summary>
    Private Sub TermsTextBox_TextChanged(sender As Object, e As EventArgs) Handles TermsTextBox.TextChanged

        Dim addchars As Integer = TermsTextBox.Text.Count
        If addchars > 2000 Then
            TermsCharCountLabel.ForeColor = Color.Red
        Else
            TermsCharCountLabel.ForeColor = Color.Green
        End If
        TermsCharCountLabel.Text = addchars.ToString

    End Sub

End Class
