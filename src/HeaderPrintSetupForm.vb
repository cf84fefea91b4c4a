' This form edits two kinds of print settings stored through SQL Server Compact: one company
' header (name and address) in HeaderPrintSetup, and a terms text plus footer note per document
' type in DocTermTemplates. Two menu items swap which panel fills the form. Showing the header
' panel reloads the header from the database. Showing the terms panel selects the first document
' type, and each change of type loads that type's row. Each save first looks for an existing row,
' then runs an update or an insert inside a transaction; a successful save during print preview
' flags the preview to re-render.
Imports System.Data.SqlServerCe

Public Class HeaderPrintSetupForm

    Dim connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by every method except the terms save; each one opens it and, on its normal path,
    ''' closes it before returning so the next caller can open it again.
    ''' </summary>
    Dim con As New SqlCeConnection(connstr)
    ''' <summary>
    ''' The document type that the print preview sets before ShowDialog, one of the terms page's
    ''' types. Empty when the form is opened from the settings.
    ''' </summary>
    Friend HeaderText As String = String.Empty

    Private Sub HeaderPrintSetupForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.MainMenu.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable)

        ' The header panel is always shown first, so the header fields are filled even when the
        ' form goes straight on to the terms page.
        loadheader()
        ' Opened from a print preview: the terms page of that document's type.
        If TemplateTypeCombo.Items.Contains(HeaderText) Then
            ' The click handler shows the terms panel and selects the first type, which loads that
            ' row; setting SelectedItem afterwards loads the requested type's row if it differs.
            TermsMenuItem_Click(TermsMenuItem, EventArgs.Empty)
            TemplateTypeCombo.SelectedItem = HeaderText
        End If
    End Sub

    Private Sub loadheader()
        ' The active menu item gets light colours and the inactive one dark blue;
        ' TermsMenuItem_Click mirrors this.
        HeaderMenuItem.BackColor = Color.WhiteSmoke
        HeaderMenuItem.ForeColor = Color.Black

        TemplatesPanel.Visible = False

        HeadersPanel.Dock = DockStyle.Fill
        HeadersPanel.Visible = True

        TermsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TermsMenuItem.ForeColor = Color.White

        ' Reloads from the database on every switch, so unsaved edits in the header fields are
        ' replaced.
        get_headerdata()
    End Sub

    Private Sub get_headerdata()
        con.Open()

        Dim getdata As String = "Select * from HeaderPrintSetup"
        Dim cmd As New SqlCeCommand(getdata, con)

        Dim dr As SqlCeDataReader = cmd.ExecuteReader

        ' Only the first row is read. With no row, or a null column, the text boxes keep whatever
        ' they already hold.
        If dr.Read Then
            'company info 1
            If dr.Item("GSTCompanyName") IsNot DBNull.Value Then
                NameTextBox.Text = dr.Item("GSTCompanyName").ToString
            End If
            If dr.Item("GSTAddress") IsNot DBNull.Value Then
                AddressTextBox.Text = dr.Item("GSTAddress").ToString
            End If
        End If
        dr.Close()

        con.Close()
    End Sub

    Private Sub AddressTextBox_TextChanged(sender As Object, e As EventArgs) Handles AddressTextBox.TextChanged
        ' Shows the characters left out of 500, for example 380 for a 120-character address; it
        ' goes negative past 500.
        NameCharsLabel.Text = 500 - AddressTextBox.Text.Length
    End Sub

    Private Sub NameTextBox_LostFocus(sender As Object, e As EventArgs) Handles NameTextBox.LostFocus
        ' Trims and title-cases the name whenever the box loses focus, so the saved value is
        ' already normalised.
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub

    Private Sub SaveHeaderButton_Click(sender As Object, e As EventArgs) Handles SaveHeaderButton.Click
        ' The save continues only when IsRestrictedMode is True; any other state shows the
        ' access-denied message.
        If UserRights.IsRestrictedMode = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim ans5 = MessageBox.Show("Are you sure to save header setup?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans5 = DialogResult.No Then
            Return
        End If

        'check other errors
        If Trim(NameTextBox.Text) = "" OrElse Trim(AddressTextBox.Text) = "" Then
            ' Each icon is set separately, so after a failed attempt only the blank fields stay
            ' marked.
            If Trim(NameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If

            If Trim(AddressTextBox.Text) = "" Then
                AddressErrorIcon.Visible = True
            Else
                AddressErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        NameErrorIcon.Visible = False
        AddressErrorIcon.Visible = False

        '-------------------------SAVE PRINT HEADER SETUP-------------------------------------

        'company info 1
        Dim semp1 As String = Trim(NameTextBox.Text)
        Dim semp2 As String = Trim(AddressTextBox.Text)

        Dim headerExists As Boolean = False

        con.Open()
        Dim getid0 As String = "Select GSTCompanyName from HeaderPrintSetup"
        Dim cmd0 As New SqlCeCommand(getid0, con)
        Dim dr0 As SqlCeDataReader = cmd0.ExecuteReader

        ' Any row at all counts as an existing header; its content is not examined.
        If dr0.Read Then
            headerExists = True
        Else
            headerExists = False
        End If
        dr0.Close()
        con.Close()

        'save header
        Dim query As String = String.Empty
        con.Open()
        Dim transaction As SqlCeTransaction = con.BeginTransaction()

        'save header
        If headerExists = True Then
            ' The update has no WHERE clause, so it sets every row in the table, treating the
            ' table as holding a single header.
            query += "Update HeaderPrintSetup set GSTCompanyName = @GSTCompanyName, GSTAddress = @GSTAddress"
        Else
            query += "INSERT INTO HeaderPrintSetup (GSTCompanyName, GSTAddress) "
            query += "VALUES (@GSTCompanyName, @GSTAddress)"
        End If

        Using cmd2 As New SqlCeCommand()
            With cmd2

                .Transaction = transaction
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = query

                .Parameters.AddWithValue("@GSTCompanyName", semp1)
                .Parameters.AddWithValue("@GSTAddress", semp2)

                Try
                    .ExecuteNonQuery()

                Catch ex As Exception
                    Try
                        ' If the rollback itself throws, that error is logged and the method
                        ' returns before the general error message below.
                        transaction.Rollback()

                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Header Setup Print Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Header Setup Print Save")
                    Exit Sub
                End Try
            End With
        End Using

        ' Immediate commit mode flushes the change to the database file before returning instead
        ' of deferring it.
        transaction.Commit(CommitMode.Immediate)

        If con.State = ConnectionState.Open Then
            con.Close()
        End If

        ' The print preview that opened this form re-renders its document after the dialog closes.
        If My.Forms.DashboardForm.DocumentType = "PRINT PREVIEW" Then My.Forms.PrintPreviewForm2._reopenPreview = True
        MessageBox.Show("Header Print Setup Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Header print setup saved successfully", "User", "Header Setup Print Save")
    End Sub

    Private Sub HeaderMenuItem_Click(sender As Object, e As EventArgs) Handles HeaderMenuItem.Click
        loadheader()
    End Sub

    Private Sub TermsMenuItem_Click(sender As Object, e As EventArgs) Handles TermsMenuItem.Click
        TermsMenuItem.BackColor = Color.WhiteSmoke
        TermsMenuItem.ForeColor = Color.Black

        HeadersPanel.Visible = False

        TemplatesPanel.Dock = DockStyle.Fill
        TemplatesPanel.Visible = True

        HeaderMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        HeaderMenuItem.ForeColor = Color.White

        ' Setting SelectedIndex raises SelectedIndexChanged only when the index actually changes;
        ' if the first type is already selected, the fields keep their current text.
        TemplateTypeCombo.SelectedIndex = 0
    End Sub

    Private Sub TemplateTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateTypeCombo.SelectedIndexChanged
        Dim doctype As String = TemplateTypeCombo.SelectedItem.ToString

        con.Open()

        Dim gtq As String = "Select Terms, FooterNote from DocTermTemplates where DocumentType = @Type"
        Dim gtcmd As New SqlCeCommand(gtq, con)
        gtcmd.Parameters.AddWithValue("Type", doctype)
        Dim gtdr As SqlCeDataReader = gtcmd.ExecuteReader

        ' When the type has a row but a null column, that text box keeps the previous type's text;
        ' only a missing row clears both boxes.
        If gtdr.Read Then
            If gtdr.Item("Terms") IsNot DBNull.Value Then
                TermsTextBox.Text = gtdr.Item("Terms").ToString
            End If

            If gtdr.Item("FooterNote") IsNot DBNull.Value Then
                FooterTextBox.Text = gtdr.Item("FooterNote").ToString
            End If
        Else
            TermsTextBox.Text = ""
            FooterTextBox.Text = ""
        End If
        gtdr.Close()

        con.Close()
    End Sub

    Private Sub SaveTemplatesButton_Click(sender As Object, e As EventArgs) Handles SaveTemplatesButton.Click
        ' Terms are required, but the footer note may be blank; unlike the header save, there is
        ' no rights check here.
        If Trim(TermsTextBox.Text) = "" Then
            TermsErrorIcon.Visible = True
            MessageBox.Show("Please enter all required fields!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            TermsErrorIcon.Visible = False
        End If

        Dim doctype As String = TemplateTypeCombo.SelectedItem.ToString

        Dim ans5 = MessageBox.Show($"Are you sure to save '{doctype}' terms and footer note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans5 = DialogResult.No Then
            Return
        End If

        ' Saved untrimmed, so leading and trailing spaces are kept, unlike the header fields.
        Dim trm As String = TermsTextBox.Text
        Dim footer As String = FooterTextBox.Text

        Dim actn As String = String.Empty
        con.Open()
        Dim cktp As String = "Select DocumentType from DocTermTemplates where DocumentType = @Type"
        Dim cmd3 As New SqlCeCommand(cktp, con)
        cmd3.Parameters.AddWithValue("Type", doctype)
        Dim dr As SqlCeDataReader = cmd3.ExecuteReader

        ' A matching DocumentType row means update, otherwise insert. The check runs on the shared
        ' connection, which is closed before the write, so it sits outside the transaction below.
        If dr.Read Then
            actn += "Update DocTermTemplates SET Terms = @Terms, FooterNote = @FooterNote "
            actn += "where DocumentType = @Type"
        Else
            actn += "INSERT INTO DocTermTemplates (DocumentType, Terms, FooterNote) "
            actn += "VALUES (@Type, @Terms, @FooterNote)"
        End If
        dr.Close()
        con.Close()

        ' A separate connection, disposed by Using, carries the write; the shared connection is
        ' already closed at this point.
        Using con2 As New SqlCeConnection(connstr)
            con2.Open()

            Dim transaction As SqlCeTransaction = con2.BeginTransaction

            Using cmd4 As New SqlCeCommand()
                With cmd4

                    .Transaction = transaction
                    .Connection = con2
                    .CommandType = CommandType.Text
                    .CommandText = actn

                    .Parameters.AddWithValue("@Type", doctype)
                    .Parameters.AddWithValue("@Terms", trm)
                    .Parameters.AddWithValue("@FooterNote", footer)

                    Try
                        .ExecuteNonQuery()
                        ' The commit is inside the Try, so a failing commit also goes to the
                        ' rollback path.
                        transaction.Commit(CommitMode.Immediate)
                        con2.Close()

                        ' Same re-render flag as the header save, set only after a successful
                        ' commit.
                        If My.Forms.DashboardForm.DocumentType = "PRINT PREVIEW" Then My.Forms.PrintPreviewForm2._reopenPreview = True
                        MessageBox.Show($"{doctype} Term Templates Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent($"{doctype} Term Template Saved Successfully!!", "User", "Terms Template Save")
                        Exit Sub

                    Catch ex As Exception
                        Try
                            transaction.Rollback()

                        Catch exc As Exception
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Terms Template Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        ' The connection is closed before the message and log, whose order is the
                        ' reverse of the header save's.
                        con2.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Terms Template Save")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using
    End Sub

    Private Sub TermsTextBox_TextChanged(sender As Object, e As EventArgs) Handles TermsTextBox.TextChanged
        ' Characters left out of 1000 for the terms, for example 1000 − 250 = 750.
        TermsCharsLabel.Text = 1000 - TermsTextBox.Text.Length
    End Sub

    Private Sub HeaderPrintSetupForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form and is marked handled so no other handler acts on it.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
