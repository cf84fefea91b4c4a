' Loads and saves label-sheet layouts kept as rows of a SQL Server Compact table called
' BarcodeTemplates, keyed by the text of each template combo item. On load, the form selects the
' first template and fills every size, position, font and text field from that row, and each later
' change of template refills the fields. Saving checks the user's update right and asks for
' confirmation. It then replaces blank fields with fixed values and writes every field back in one
' parameterised UPDATE inside a transaction, logging success or failure. The reset menu item puts
' a built-in layout for the chosen sheet into the fields and then triggers the same save by
' clicking the save button in code. Loading uses the shared conn field, while saving opens its own
' connection from the same connection string.
Imports System.Data.SqlServerCe

Public Class BarcodeTemplatesForm
    Private connstring As String
    ''' <summary>
    ''' Opened at the start of each LoadTemplateParameters call and closed at its end. No other
    ''' member opens it.
    ''' </summary>
    Private conn As SqlCeConnection

    ''' <summary>
    ''' The connection string is read once per form instance; both loading and saving use it.
    ''' </summary>
    Public Sub New()
        connstring = BillingData.GetConnectionString()
        ' The connection object exists before InitializeComponent runs, so it is ready before any
        ' control event handler can reach LoadTemplateParameters.
        conn = New SqlCeConnection(connstring)
        InitializeComponent()
    End Sub

    Private Sub frmbarcodetemplates_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The window takes the icon associated with the running executable, so it matches the
        ' application's own icon.
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Setting SelectedIndex raises SelectedIndexChanged. Detaching the handler first keeps the
        ' initial load from running twice. It is reattached afterwards, so later selections are
        ' still handled once.
        RemoveHandler TemplateComboBox.SelectedIndexChanged, AddressOf cmbtemplate_SelectedIndexChanged
        ' Index 0 needs the designer to supply at least one template item. With an empty item list
        ' this assignment throws.
        TemplateComboBox.SelectedIndex = 0
        ' Loaded explicitly here because the handler that would normally do it is detached at this
        ' moment.
        LoadTemplateParameters(TemplateComboBox.SelectedItem.ToString())
        AddHandler TemplateComboBox.SelectedIndexChanged, AddressOf cmbtemplate_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Fills the editor from the BarcodeTemplates row whose TemplateName equals the combo item
    ''' text. No text box is cleared first. A DBNull column, or a name with no row, leaves whatever
    ''' the previously shown template put there.
    ''' </summary>
    Private Sub LoadTemplateParameters(ByVal templatename As String)
        ' Open assumes conn is closed. That holds across calls because this method closes it again
        ' after reading.
        conn.Open()
        Dim query As String = "Select * from BarcodeTemplates where TemplateName = @Name"
        Dim com As SqlCeCommand = New SqlCeCommand(query, conn)
        ' The name is bound as a parameter value rather than joined into the SQL text, so a
        ' template name containing quotes needs no escaping.
        com.Parameters.AddWithValue("Name", templatename)
        Dim r As SqlCeDataReader = com.ExecuteReader()
        ' Only the first matching row is read. If the same TemplateName appears in more than one
        ' row, the others are ignored.
        If r.Read() = True Then
            ' Each column is shown through ToString, in its default text form. The save path later
            ' trims that text and writes it back as a string.
            If r("Width") IsNot DBNull.Value Then
                LabelWidthTextBox.Text = r("Width").ToString()
            End If

            If r("Height") IsNot DBNull.Value Then
                LabelHeightTextBox.Text = r("Height").ToString()
            End If

            If r("HeaderFontSize") IsNot DBNull.Value Then
                HeaderFontSizeTextBox.Text = r("HeaderFontSize").ToString()
            End If

            ' A DBNull style leaves the combo at its current selection. An empty stored string
            ' selects index 0.
            If r("HeaderFontStyle") IsNot DBNull.Value Then

                If r("HeaderFontStyle") IsNot DBNull.Value Then
                    If r("HeaderFontStyle").ToString = "" Then
                        HeaderFontStyleComboBox.SelectedIndex = 0
                    Else
                        ' FindStringExact returns -1 when no item matches. So an unknown stored
                        ' style falls back to index 0 ("Bold"), the same as an empty one.
                        HeaderFontStyleComboBox.SelectedIndex = HeaderFontStyleComboBox.FindStringExact(r("HeaderFontStyle").ToString)
                        ' Assigning -1 clears the selection, and this check puts index 0 back.
                        ' FindStringExact ignores letter case, so a stored style that differs from
                        ' an item only in case still selects that item.
                        If HeaderFontStyleComboBox.SelectedIndex < 0 Then
                            HeaderFontStyleComboBox.SelectedIndex = 0
                        End If
                    End If
                Else
                    HeaderFontStyleComboBox.SelectedIndex = 0
                End If
            End If

            If r("HeaderYPosition") IsNot DBNull.Value Then
                HeaderYPositionTextBox.Text = r("HeaderYPosition").ToString()
            End If

            If r("HeaderHeight") IsNot DBNull.Value Then
                HeaderHeightTextBox.Text = r("HeaderHeight").ToString()
            End If

            If r("BarcodeHeight") IsNot DBNull.Value Then
                BarcodeHeightTextBox.Text = r("BarcodeHeight").ToString()
            End If

            If r("BarcodeWidth") IsNot DBNull.Value Then
                BarcodeWidthTextBox.Text = r("BarcodeWidth").ToString()
            End If

            If r("BarcodeYPosition") IsNot DBNull.Value Then
                BarcodeYPositionTextBox.Text = r("BarcodeYPosition").ToString()
            End If

            If r("BarcodeLabelYPosition") IsNot DBNull.Value Then
                BarcodeLabelYPositionTextBox.Text = r("BarcodeLabelYPosition").ToString()
            End If

            If r("BarcodeLabelFontSize") IsNot DBNull.Value Then
                BarcodeLabelFontSizeTextBox.Text = r("BarcodeLabelFontSize").ToString()
            End If

            If r("BarcodeLabelHeight") IsNot DBNull.Value Then
                BarcodeLabelHeightTextBox.Text = r("BarcodeLabelHeight").ToString()
            End If

            If r("Line1FontSize") IsNot DBNull.Value Then
                Line1FontSizeTextBox.Text = r("Line1FontSize").ToString()
            End If

            ' The Line1 style follows the same rules as the header style: DBNull keeps the current
            ' selection, and an empty or unknown value falls back to index 0.
            If r("Line1FontStyle") IsNot DBNull.Value Then
                If r("Line1FontStyle") IsNot DBNull.Value Then
                    If r("Line1FontStyle").ToString = "" Then
                        Line1FontStyleComboBox.SelectedIndex = 0
                    Else
                        ' Same exact-text lookup as the header style. The stored value is the item
                        ' text that the save path writes.
                        Line1FontStyleComboBox.SelectedIndex = Line1FontStyleComboBox.FindStringExact(r("Line1FontStyle").ToString)
                        If Line1FontStyleComboBox.SelectedIndex < 0 Then
                            Line1FontStyleComboBox.SelectedIndex = 0
                        End If
                    End If
                Else
                    Line1FontStyleComboBox.SelectedIndex = 0
                End If
            End If

            If r("Line1YPosition") IsNot DBNull.Value Then
                Line1YPositionTextBox.Text = r("Line1YPosition").ToString()
            End If

            If r("Line1Height") IsNot DBNull.Value Then
                Line1HeightTextBox.Text = r("Line1Height").ToString()
            End If

            If r("Line2FontSize") IsNot DBNull.Value Then
                Line2FontSizeTextBox.Text = r("Line2FontSize").ToString()
            End If



            ' Same handling as the header and Line1 styles, applied to the Line2 combo.
            If r("Line2FontStyle") IsNot DBNull.Value Then
                If r("Line2FontStyle") IsNot DBNull.Value Then
                    If r("Line2FontStyle").ToString = "" Then
                        Line2FontStyleComboBox.SelectedIndex = 0
                    Else
                        ' An unmatched value gives -1 here, which the next check turns into index
                        ' 0.
                        Line2FontStyleComboBox.SelectedIndex = Line2FontStyleComboBox.FindStringExact(r("Line2FontStyle").ToString)
                        If Line2FontStyleComboBox.SelectedIndex < 0 Then
                            Line2FontStyleComboBox.SelectedIndex = 0
                        End If
                    End If
                Else
                    Line2FontStyleComboBox.SelectedIndex = 0
                End If
            End If

            If r("Line2YPosition") IsNot DBNull.Value Then
                Line2YPositionTextBox.Text = r("Line2YPosition").ToString()
            End If

            If r("Line2Height") IsNot DBNull.Value Then
                Line2HeightTextBox.Text = r("Line2Height").ToString()
            End If

            ' The three free texts are loaded last. An empty stored string does overwrite its box,
            ' because only DBNull is skipped.
            If r("HeaderText") IsNot DBNull.Value Then
                HeaderTextBox.Text = r("HeaderText").ToString()
            End If

            If r("Line1Text") IsNot DBNull.Value Then
                Line1TextBox.Text = r("Line1Text").ToString()
            End If

            If r("Line2Text") IsNot DBNull.Value Then
                Line2TextBox.Text = r("Line2Text").ToString()
            End If
        End If
        ' The reader is closed before the connection. The conn object itself stays allocated for
        ' the next load.
        r.Close()
        conn.Close()
    End Sub

    Private Sub cmbtemplate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateComboBox.SelectedIndexChanged
        ' Reloads on every selection the user makes. No field is cleared first, so a column that
        ' is DBNull in the newly chosen row keeps the earlier template's value on screen. A later
        ' save would store that value under the new template.
        LoadTemplateParameters(TemplateComboBox.SelectedItem.ToString())
    End Sub

    ''' <summary>
    ''' Gathers one string per column from the form, then runs a single UPDATE in a transaction. The
    ''' reset menu item also ends here, through PerformClick.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Saving is refused unless the user holds the "Update" right on "a4_barcode_settings".
        If (UserRights.IsAllowed("a4_barcode_settings", "Update") = False) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The confirmation comes after the rights check, so a user without the right is never
        ' asked to confirm.
        Dim mg As DialogResult = MessageBox.Show("Are you sure to update selected barcode template?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If mg = DialogResult.No Then
            Exit Sub
        End If
        ' Every value is held as a string, so AddWithValue binds each parameter as text whatever
        ' the column type.
        Dim TemplateName As String = String.Empty, Width As String = String.Empty, Height As String = String.Empty, HeaderFontSize As String = String.Empty, HeaderFontStyle As String = String.Empty, HeaderYPosition As String = String.Empty, HeaderHeight As String = String.Empty, BarcodeHeight As String = String.Empty, BarcodeWidth As String = String.Empty, BarcodeYPosition As String = String.Empty, BarcodeLabelYPosition As String = String.Empty, BarcodeLabelFontSize As String = String.Empty, BarcodeLabelHeight As String = String.Empty, Line1FontSize As String = String.Empty, Line1FontStyle As String = String.Empty, Line1YPosition As String = String.Empty, Line1Height As String = String.Empty, Line2FontSize As String = String.Empty, Line2FontStyle As String = String.Empty, Line2YPosition As String = String.Empty, Line2Height As String = String.Empty, HeaderText As String = String.Empty, Line1Text As String = String.Empty, Line2Text As String = String.Empty

        ' The combo item text is the row key. The load query, the update and the reset cases all
        ' compare against these exact strings, so renaming an item in the designer breaks all
        ' three.
        TemplateName = TemplateComboBox.SelectedItem.ToString()
        ' Blank fields are replaced before saving. Most sizes and positions become "1",
        ' BarcodeYPosition becomes "20", and the line font sizes and the three texts become empty
        ' strings. Non-blank text is saved as typed after trimming. The boxes only cap its length
        ' at three characters, or two for the header and line font sizes.
        If Trim(LabelWidthTextBox.Text) = "" Then
            ' The integer literal becomes the text "1" on assignment, the same value the other
            ' size defaults use as strings.
            Width = 1
        Else
            Width = Trim(LabelWidthTextBox.Text)
        End If

        If Trim(LabelHeightTextBox.Text) = "" Then
            Height = 1
        Else
            Height = Trim(LabelHeightTextBox.Text)
        End If

        If Trim(HeaderFontSizeTextBox.Text) = "" Then
            HeaderFontSize = "1"
        Else
            HeaderFontSize = Trim(HeaderFontSizeTextBox.Text)
        End If
        ' The stored style is the item text ("Bold", "Regular" or "Italic"), which is what
        ' LoadTemplateParameters looks up with FindStringExact.
        HeaderFontStyle = HeaderFontStyleComboBox.SelectedItem.ToString

        If Trim(HeaderYPositionTextBox.Text) = "" Then
            HeaderYPosition = "1"
        Else
            HeaderYPosition = Trim(HeaderYPositionTextBox.Text)
        End If

        If Trim(HeaderHeightTextBox.Text) = "" Then
            HeaderHeight = "1"
        Else
            HeaderHeight = Trim(HeaderHeightTextBox.Text)
        End If

        If Trim(BarcodeHeightTextBox.Text) = "" Then
            BarcodeHeight = "1"
        Else
            BarcodeHeight = Trim(BarcodeHeightTextBox.Text)
        End If

        If Trim(BarcodeWidthTextBox.Text) = "" Then
            BarcodeWidth = "1"
        Else
            BarcodeWidth = Trim(BarcodeWidthTextBox.Text)
        End If

        If Trim(BarcodeYPositionTextBox.Text) = "" Then
            ' The fallback of 20 equals the barcode Y position that the reset defaults give the
            ' 65, 48 and 24 label sheets.
            BarcodeYPosition = "20"
        Else
            BarcodeYPosition = Trim(BarcodeYPositionTextBox.Text)
        End If

        If Trim(BarcodeLabelYPositionTextBox.Text) = "" Then
            BarcodeLabelYPosition = "1"
        Else
            BarcodeLabelYPosition = Trim(BarcodeLabelYPositionTextBox.Text)
        End If

        If Trim(BarcodeLabelFontSizeTextBox.Text) = "" Then
            BarcodeLabelFontSize = "1"
        Else
            BarcodeLabelFontSize = Trim(BarcodeLabelFontSizeTextBox.Text)
        End If

        If Trim(BarcodeLabelHeightTextBox.Text) = "" Then
            BarcodeLabelHeight = "1"
        Else
            BarcodeLabelHeight = Trim(BarcodeLabelHeightTextBox.Text)
        End If

        If Trim(Line1FontSizeTextBox.Text) = "" Then
            ' A blank line font size is stored as an empty string, not NULL. On reload the box
            ' shows it as empty, because only DBNull is skipped there.
            Line1FontSize = ""
        Else
            Line1FontSize = Trim(Line1FontSizeTextBox.Text)
        End If
        Line1FontStyle = Line1FontStyleComboBox.SelectedItem.ToString

        If Trim(Line1YPositionTextBox.Text) = "" Then
            Line1YPosition = "1"
        Else
            Line1YPosition = Trim(Line1YPositionTextBox.Text)
        End If

        If Trim(Line1HeightTextBox.Text) = "" Then
            Line1Height = "1"
        Else
            Line1Height = Trim(Line1HeightTextBox.Text)
        End If

        If Trim(Line2FontSizeTextBox.Text) = "" Then
            Line2FontSize = ""
        Else
            Line2FontSize = Trim(Line2FontSizeTextBox.Text)
        End If
        Line2FontStyle = Line2FontStyleComboBox.SelectedItem.ToString

        If Trim(Line2YPositionTextBox.Text) = "" Then
            Line2YPosition = "1"
        Else
            Line2YPosition = Trim(Line2YPositionTextBox.Text)
        End If

        If Trim(Line2HeightTextBox.Text) = "" Then
            Line2Height = "1"
        Else
            Line2Height = Trim(Line2HeightTextBox.Text)
        End If

        ' Trim removes leading and trailing spaces, so a text made only of spaces is stored as an
        ' empty string.
        If Trim(HeaderTextBox.Text) = "" Then
            HeaderText = ""
        Else
            HeaderText = Trim(HeaderTextBox.Text)
        End If

        If Trim(Line1TextBox.Text) = "" Then
            Line1Text = ""
        Else
            Line1Text = Trim(Line1TextBox.Text)
        End If

        If Trim(Line2TextBox.Text) = "" Then
            Line2Text = ""
        Else
            Line2Text = Trim(Line2TextBox.Text)
        End If

        Dim ig As String = String.Empty
        ' Only an existing row is changed; no row is inserted for a template name that is missing
        ' from the table.
        ig += "Update BarcodeTemplates SET Width = @Width, Height = @Height, HeaderFontSize = @HeaderFontSize, HeaderFontStyle = @HeaderFontStyle, HeaderYPosition = @HeaderYPosition, HeaderHeight = @HeaderHeight,"
        ' Each fragment ends with a comma and the next begins with a column name, so the pieces
        ' join into one SET list without any added spacing.
        ig += "BarcodeLabelYPosition = @BarcodeLabelYPosition, BarcodeLabelFontSize = @BarcodeLabelFontSize, BarcodeLabelHeight = @BarcodeLabelHeight, Line1FontSize = @Line1FontSize,"
        ig += "Line1FontStyle = @Line1FontStyle, Line1YPosition = @Line1YPosition, Line1Height = @Line1Height, Line2FontSize = @Line2FontSize, Line2FontStyle = @Line2FontStyle, Line2YPosition = @Line2YPosition, Line2Height = @Line2Height,"
        ' TemplateName appears only in the WHERE clause, never in SET, so a save never changes the
        ' key itself.
        ig += "HeaderText = @HeaderText, Line1Text = @Line1Text, Line2Text = @Line2Text, BarcodeHeight = @BarcodeHeight, BarcodeWidth = @BarcodeWidth, BarcodeYPosition = @BarcodeYPosition where TemplateName = @TemplateName"


        ' Saving uses its own connection rather than the conn field, which only
        ' LoadTemplateParameters opens and closes.
        Using connection As New SqlCeConnection(connstring)
            connection.Open()
            ' BeginTransaction and Open run outside the Try below, so an error while opening or
            ' starting the transaction is not handled by its Catch.
            Dim transaction As SqlCeTransaction = connection.BeginTransaction()
            Using command As SqlCeCommand = New SqlCeCommand()
                With command
                    .Transaction = transaction
                    .Connection = connection
                    .CommandType = CommandType.Text
                    .CommandText = ig


                    ' Parameters are added in a different order from their appearance in the SQL
                    ' text. They are matched to the placeholders by name.
                    .Parameters.AddWithValue("@TemplateName", TemplateName)
                    .Parameters.AddWithValue("@Width", Width)
                    .Parameters.AddWithValue("@Height", Height)
                    .Parameters.AddWithValue("@HeaderFontSize", HeaderFontSize)
                    .Parameters.AddWithValue("@HeaderFontStyle", HeaderFontStyle)
                    .Parameters.AddWithValue("@HeaderYPosition", HeaderYPosition)
                    .Parameters.AddWithValue("@HeaderHeight", HeaderHeight)
                    .Parameters.AddWithValue("@BarcodeHeight", BarcodeHeight)
                    .Parameters.AddWithValue("@BarcodeWidth", BarcodeWidth)
                    .Parameters.AddWithValue("@BarcodeYPosition", BarcodeYPosition)
                    .Parameters.AddWithValue("@BarcodeLabelYPosition", BarcodeLabelYPosition)
                    .Parameters.AddWithValue("@BarcodeLabelFontSize", BarcodeLabelFontSize)
                    .Parameters.AddWithValue("@BarcodeLabelHeight", BarcodeLabelHeight)
                    .Parameters.AddWithValue("@Line1FontSize", Line1FontSize)
                    .Parameters.AddWithValue("@Line1FontStyle", Line1FontStyle)
                    .Parameters.AddWithValue("@Line1YPosition", Line1YPosition)
                    .Parameters.AddWithValue("@Line1Height", Line1Height)
                    .Parameters.AddWithValue("@Line2FontSize", Line2FontSize)
                    .Parameters.AddWithValue("@Line2FontStyle", Line2FontStyle)
                    .Parameters.AddWithValue("@Line2YPosition", Line2YPosition)
                    .Parameters.AddWithValue("@Line2Height", Line2Height)
                    .Parameters.AddWithValue("@HeaderText", HeaderText)
                    .Parameters.AddWithValue("@Line1Text", Line1Text)
                    .Parameters.AddWithValue("@Line2Text", Line2Text)


                    Try
                        ' The number of affected rows is not examined. A template name with no
                        ' matching row therefore reaches the success message with nothing written.
                        .ExecuteNonQuery()
                        ' CommitMode.Immediate writes the change to the database file at commit
                        ' time instead of deferring the flush.
                        transaction.Commit(CommitMode.Immediate)
                        ' These explicit Close and Dispose calls run before the Using blocks end,
                        ' and the Using blocks dispose the command and connection again on exit.
                        connection.Close()
                        transaction.Dispose()
                        command.Dispose()
                        connection.Dispose()
                        MessageBox.Show(String.Format("'{0}' Template Parameters Updated Successfully", TemplateName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Success is logged under the "User" category. Both failure paths use
                        ' "Error", each with its own source tag.
                        DatabaseLogging.LogEvent(String.Format("Template '{0}' parameters updated successfully", TemplateName), "User", "Barcode Template Save")
                    Catch ex As Exception
                        ' If the rollback itself throws, that error is logged instead of the
                        ' original one and the method returns early.
                        Try
                            ' Rollback undoes the UPDATE run under this transaction, so the row
                            ' keeps the values it had before the save.
                            transaction.Rollback()
                            transaction.Dispose()
                            command.Dispose()
                            connection.Dispose()
                        Catch ex2 As Exception
                            ' Only the first 250 characters of the exception text are logged.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Template Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        ' After a successful rollback the connection has already been disposed
                        ' above. The state check makes this Close conditional on it still being
                        ' open.
                        If connection.State = ConnectionState.Open Then connection.Close()

                        transaction.Dispose()
                        command.Dispose()
                        connection.Dispose()
                        ' The same message is shown whether or not the rollback succeeded, so the
                        ' user sees one wording for every failure.
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The original failure is logged after the user has been told, so the
                        ' message box appears before the log write.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Template Save")
                    End Try
                End With
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even while a text box or combo
    ''' has focus.
    ''' </summary>
    Private Sub frmbarcodetemplates_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form at once. Unsaved edits in the fields are dropped without any
        ' prompt.
        If (e.KeyCode = Keys.Escape) Then
            If Not (Owner Is Nothing) AndAlso (Owner.Name = "frmbarcodecreatora4") Then

            End If
            Me.Close()
            ' Marking the key handled stops the focused control from also processing the Escape
            ' press.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Restores the built-in layout for the selected sheet into the fields and then saves it. A
    ''' template name not listed here leaves the fields as they are but still saves them.
    ''' </summary>
    Private Sub ResetTemplateDefaultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetTemplateDefaultsMenuItem.Click
        ' The item text selects the preset, so it must match one of the case labels character for
        ' character.
        Dim templatename As String = TemplateComboBox.SelectedItem.ToString

        ' No case sets HeaderText, Line1Text or Line2Text. Those keep whatever is on screen and
        ' are saved together with the defaults.
        Select Case templatename
            ' These width and height defaults follow millimetres at 96 pixels per inch. For
            ' example, 38 / 25.4 * 96 ≈ 143.6, stored as 144, and 21 mm gives 79.
            Case "65 Labels (38 x 21 mm)"

                ' Style index 0 is "Bold" and index 1 is "Regular", in the order the designer adds
                ' the items to each style combo.
                LabelWidthTextBox.Text = "144"
                LabelHeightTextBox.Text = "79"
                HeaderFontSizeTextBox.Text = "10"
                HeaderFontStyleComboBox.SelectedIndex = 0
                HeaderYPositionTextBox.Text = "0"
                HeaderHeightTextBox.Text = "18"
                ' In every preset the barcode Y position plus the barcode height equals the
                ' barcode label Y position. For this sheet, 20 + 20 = 40, and for the 12-label
                ' sheet, 30 + 40 = 70.
                BarcodeHeightTextBox.Text = "20"
                BarcodeWidthTextBox.Text = "140"
                BarcodeYPositionTextBox.Text = "20"
                BarcodeLabelYPositionTextBox.Text = "40"
                BarcodeLabelFontSizeTextBox.Text = "6"
                BarcodeLabelHeightTextBox.Text = "15"
                Line1FontSizeTextBox.Text = "9"
                Line1FontStyleComboBox.SelectedIndex = 0
                Line1YPositionTextBox.Text = "48"
                Line1HeightTextBox.Text = "18"
                Line2FontSizeTextBox.Text = "10"
                ' Line2 uses style index 1 in every preset, while the header and Line1 use index
                ' 0.
                Line2FontStyleComboBox.SelectedIndex = 1
                Line2YPositionTextBox.Text = "62"
                Line2HeightTextBox.Text = "18"

            Case "48 Labels (48 x 24 mm)"

                ' Following the same conversion, 48 mm gives 48 / 25.4 * 96 ≈ 181.4, stored as
                ' 181.
                LabelWidthTextBox.Text = "181"
                LabelHeightTextBox.Text = "92"
                HeaderFontSizeTextBox.Text = "12"
                HeaderFontStyleComboBox.SelectedIndex = 0
                HeaderYPositionTextBox.Text = "0"
                HeaderHeightTextBox.Text = "20"
                BarcodeHeightTextBox.Text = "20"
                BarcodeWidthTextBox.Text = "182"
                BarcodeYPositionTextBox.Text = "20"
                BarcodeLabelYPositionTextBox.Text = "40"
                BarcodeLabelFontSizeTextBox.Text = "8"
                BarcodeLabelHeightTextBox.Text = "20"
                Line1FontSizeTextBox.Text = "10"
                Line1FontStyleComboBox.SelectedIndex = 0
                Line1YPositionTextBox.Text = "55"
                Line1HeightTextBox.Text = "20"
                Line2FontSizeTextBox.Text = "10"
                Line2FontStyleComboBox.SelectedIndex = 1
                Line2YPositionTextBox.Text = "70"
                Line2HeightTextBox.Text = "20"

            Case "24 Labels (64 x 34 mm)"

                ' Here 64 mm gives 64 / 25.4 * 96 ≈ 241.9, stored as 242. The barcode width below
                ' equals the label width.
                LabelWidthTextBox.Text = "242"
                ' 34 mm gives 34 / 25.4 * 96 ≈ 128.5, stored as 129.
                LabelHeightTextBox.Text = "129"
                HeaderFontSizeTextBox.Text = "12"
                HeaderFontStyleComboBox.SelectedIndex = 0
                HeaderYPositionTextBox.Text = "0"
                HeaderHeightTextBox.Text = "20"
                BarcodeHeightTextBox.Text = "40"
                BarcodeWidthTextBox.Text = "242"
                BarcodeYPositionTextBox.Text = "20"
                BarcodeLabelYPositionTextBox.Text = "60"
                BarcodeLabelFontSizeTextBox.Text = "8"
                BarcodeLabelHeightTextBox.Text = "20"
                Line1FontSizeTextBox.Text = "10"
                Line1FontStyleComboBox.SelectedIndex = 0
                Line1YPositionTextBox.Text = "85"
                Line1HeightTextBox.Text = "20"
                Line2FontSizeTextBox.Text = "10"
                Line2FontStyleComboBox.SelectedIndex = 1
                Line2YPositionTextBox.Text = "105"
                Line2HeightTextBox.Text = "20"

            Case "12 Labels (100 x 44 mm)"

                ' 100 mm gives 100 / 25.4 * 96 ≈ 377.95, stored as 378, and 44 mm gives about
                ' 166.3, stored as 166.
                LabelWidthTextBox.Text = "378"
                LabelHeightTextBox.Text = "166"
                HeaderFontSizeTextBox.Text = "12"
                HeaderFontStyleComboBox.SelectedIndex = 0
                HeaderYPositionTextBox.Text = "0"
                HeaderHeightTextBox.Text = "20"
                BarcodeHeightTextBox.Text = "40"
                BarcodeWidthTextBox.Text = "378"
                ' This is the only preset whose barcode starts at 30 rather than 20, so its
                ' barcode label and both lines sit lower as well.
                BarcodeYPositionTextBox.Text = "30"
                BarcodeLabelYPositionTextBox.Text = "70"
                BarcodeLabelFontSizeTextBox.Text = "8"
                BarcodeLabelHeightTextBox.Text = "20"
                Line1FontSizeTextBox.Text = "12"
                Line1FontStyleComboBox.SelectedIndex = 0
                Line1YPositionTextBox.Text = "95"
                Line1HeightTextBox.Text = "20"
                Line2FontSizeTextBox.Text = "12"
                Line2FontStyleComboBox.SelectedIndex = 1
                Line2YPositionTextBox.Text = "120"
                Line2HeightTextBox.Text = "20"
        End Select
        ' Goes through the normal save path. The user still needs the permission and must confirm;
        ' if either fails, the defaults stay on screen but nothing is stored.
        SaveButton.PerformClick()
    End Sub
End Class
