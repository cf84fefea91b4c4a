' Edits the single ZPL label template row named "ZPL TEMPLATE 1" in the BarcodeTemplates table of
' a SQL Server Compact database. On load, the form selects the first combo entry, which blanks the
' template box, then reads the stored row into the header, line and template boxes and records
' whether the row exists. Picking another combo entry fills the template box with one of five
' built-in layouts that carry the placeholders [header_1], [line_1], [line_2] and [barcode_seq].
' Save checks the user's rights and asks for confirmation, then writes the trimmed fields in a
' transaction, choosing UPDATE or INSERT by ColDataExists. Escape closes the form.
Imports System.Data.SqlServerCe

Public Class ZplTemplateForm

    ''' <summary>
    ''' Read once when the form is constructed, and shared by the loading connection below and the
    ''' separate connection each save opens.
    ''' </summary>
    Private strConn As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by GetprintercodeSeqSettings, which opens and closes it itself; saving never
    ''' touches this instance.
    ''' </summary>
    Private Conn As SqlCeConnection = New SqlCeConnection(strConn)
    ''' <summary>
    ''' Set when loading finds the row or a save inserts it. Save uses it to choose UPDATE over
    ''' INSERT.
    ''' </summary>
    Private ColDataExists As Boolean = False

    ''' <summary>
    ''' The order matters here. Moving the combo from -1 to 0 raises SelectedIndexChanged, which
    ''' blanks the template box, and loading afterwards puts the stored template back. With the two
    ''' steps swapped, the stored template would be wiped each time the form opens.
    ''' </summary>
    Private Sub ZplTemplateForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        TemplateComboBox.SelectedIndex = 0
        GetprintercodeSeqSettings()
    End Sub

    ''' <summary>
    ''' Fills the text boxes from the stored row and sets ColDataExists, so that the next save knows
    ''' whether to update or insert.
    ''' </summary>
    Private Sub GetprintercodeSeqSettings()
        Conn.Open()
        Dim myQuery2 = "Select * from BarcodeTemplates WHERE TemplateName = @Type"

        Dim cmd4 As New SqlCeCommand(myQuery2, Conn)
        ' The template name is fixed and matches the one Save writes, and only the first matching
        ' row is read. If no row exists, ColDataExists stays False, the boxes keep their designer
        ' text, and the next save inserts.
        cmd4.Parameters.AddWithValue("Type", "ZPL TEMPLATE 1")
        Dim readr4 As SqlCeDataReader = cmd4.ExecuteReader
        If readr4.Read Then
            ColDataExists = True
            ' A DBNull column leaves its box untouched, so no null ever becomes text in the form.
            If Not readr4("HeaderText") Is DBNull.Value Then
                HeaderTextBox.Text = (readr4("HeaderText")).ToString
            End If

            If Not readr4("Line1Text") Is DBNull.Value Then
                Line1TextBox.Text = (readr4("Line1Text")).ToString
            End If

            If Not readr4("Line2Text") Is DBNull.Value Then
                Line2TextBox.Text = (readr4("Line2Text")).ToString
            End If

            If Not readr4("ZPLTemplate") Is DBNull.Value Then
                TemplateTextBox.Text = (readr4("ZPLTemplate")).ToString
            End If
        End If
        readr4.Close()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Persists the form's fields to the one template row, using its own connection and a
    ''' transaction.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Saving is blocked unless the user holds the "Update" right on "zpl_barcode_settings".
        If Not UserRights.IsAllowed("zpl_barcode_settings", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim DialogResult As DialogResult
        ' Answering No returns before any value is read or any SQL is built.
        DialogResult = MessageBox.Show("Are you sure to zpl barcode template?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If DialogResult = DialogResult.No Then Exit Sub

        Dim l_HeaderText = String.Empty
        Dim L_Line1Text = String.Empty
        Dim L_Line2Text = String.Empty

        ' Each of these branches yields the trimmed box text, and whitespace-only input becomes an
        ' empty string, never Nothing. For example, "  Acme " is stored as "Acme", and "   " is
        ' stored as "", so the columns receive empty strings rather than DBNull.
        If Trim(HeaderTextBox.Text) = "" Then
            l_HeaderText = ""
        Else
            l_HeaderText = Trim(HeaderTextBox.Text)
        End If

        If Trim(Line1TextBox.Text) = "" Then
            L_Line1Text = ""
        Else
            L_Line1Text = Trim(Line1TextBox.Text)
        End If

        If Trim(Line2TextBox.Text) = "" Then
            L_Line2Text = ""
        Else
            L_Line2Text = Trim(Line2TextBox.Text)
        End If

        Dim sql As String = String.Empty

        ' The flag comes from loading or from an earlier successful save in this session. The
        ' UPDATE matches on TemplateName only.
        If ColDataExists Then
            sql &= "Update BarcodeTemplates SET ZPLTemplate = @ZPLTemplate, HeaderText = @HeaderText, Line1Text = @Line1Text, Line2Text = @Line2Text "
            sql &= "where TemplateName = @TemplateName"
        Else
            sql &= "INSERT INTO BarcodeTemplates (TemplateName, ZPLTemplate, HeaderText, Line1Text, Line2Text) "
            sql &= "VALUES (@TemplateName, @ZPLTemplate, @HeaderText, @Line1Text, @Line2Text)"
        End If

        ' A fresh connection per save, so the load connection's state plays no part here.
        Using con As SqlCeConnection = New SqlCeConnection(strConn)
            con.Open()
            Dim tr As SqlCeTransaction = con.BeginTransaction()
            Using cmd As New SqlCeCommand()
                cmd.Transaction = tr
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                With cmd
                    .Parameters.AddWithValue("@TemplateName", "ZPL TEMPLATE 1")
                    ' Only leading and trailing whitespace is trimmed, so blank lines at the ends
                    ' of the template are dropped while line breaks inside it are kept.
                    .Parameters.AddWithValue("@ZPLTemplate", Trim(TemplateTextBox.Text))
                    .Parameters.AddWithValue("@HeaderText", l_HeaderText)
                    .Parameters.AddWithValue("@Line1Text", L_Line1Text)
                    .Parameters.AddWithValue("@Line2Text", L_Line2Text)
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate makes SQL Server Compact flush the commit to the
                    ' database file before returning, not lazily.
                    tr.Commit(CommitMode.Immediate)
                    ' After a first successful INSERT, this makes further saves in the same
                    ' session UPDATE the existing row rather than insert a second one.
                    ColDataExists = True
                    con.Close()

                    tr.Dispose()
                    cmd.Dispose()
                    con.Dispose()

                    MessageBox.Show(String.Format("'{0}' Template Parameters Updated Successfully", "ZPL"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Template '{0}' parameters updated successfully", "ZPL 1"), "User", "ZPL Template Save")
                Catch ex As Exception
                    ' If the rollback itself throws, that exception is logged and shown, and the
                    ' method exits, so the original failure is not logged.
                    Try
                        tr.Rollback()
                        tr.Dispose()
                        cmd.Dispose()
                        con.Dispose()
                    Catch exRollback As Exception
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "ZPL Template Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' Reached only when the rollback succeeded. The user sees a generic message,
                    ' and the log gets the first 250 characters of the original exception text.
                    If con.State = ConnectionState.Open Then con.Close()
                    tr.Dispose()
                    cmd.Dispose()
                    con.Dispose()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "ZPL Template Save")
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Escape closes the form. When the owner form's Name is "frmproductmaster", focus first moves
    ''' to ProductEntryForm. Setting Handled stops the key from being processed further.
    ''' </summary>
    Private Sub ZplTemplateForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmproductmaster" Then
                    My.Forms.ProductEntryForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Index 0 clears the template box, and indexes 1 to 5 replace it with a preset. Either way,
    ''' loaded or hand-edited text is overwritten in the box only, and nothing is stored until Save.
    ''' An index above 5 matches no Case, so txt stays empty and the box is blanked.
    ''' </summary>
    Private Sub TemplateComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateComboBox.SelectedIndexChanged
        If TemplateComboBox.SelectedIndex = 0 Then
            TemplateTextBox.Text = ""
        Else
            Dim txt = String.Empty

            Select Case TemplateComboBox.SelectedIndex
                Case 1 '38 x 25 mm
                    ' Each preset holds two ^XA...^XZ blocks: the first carries printer setup
                    ' commands and the second is the label itself. This layout is one-up: every
                    ' text field uses a 304-wide centred ^FB block starting at x 0, matching
                    ' ^PW304. [barcode_seq] appears both as barcode data and as a small text line
                    ' under the barcode.
                    txt = "^XA~TA000~JSN^LT0^MNW^MTT^PON^PMN^LH0,0^JMA^PR4,4~SD15^JUS^LRN^CI0^XZ" & Environment.NewLine &
                          "^XA" & Environment.NewLine &
                          "^MMT" & Environment.NewLine &
                          "^PW304" & Environment.NewLine &
                          "^LL0200" & Environment.NewLine &
                          "^LS0" & Environment.NewLine &
                          "^FT0,29^A0N,20,19^FB304,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^BY2,3,72^FT40,143^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^FT0,157^A0N,12,19^FB304,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT0,60^A0N,20,19^FB304,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,185^A0N,20,19^FB304,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^PQ1,0,1,Y^XZ"
                ' The same one-up layout widened to 400. The barcode origin moves from x 40 to x
                ' 88, and the text blocks become 400 wide.
                Case 2 '50 x 25 mm
                    txt = "^XA~TA000~JSN^LT0^MNW^MTT^PON^PMN^LH0,0^JMA^PR4,4~SD15^JUS^LRN^CI0^XZ" & Environment.NewLine &
                          "^XA" & Environment.NewLine &
                          "^MMT" & Environment.NewLine &
                          "^PW400" & Environment.NewLine &
                          "^LL0200" & Environment.NewLine &
                          "^LS0" & Environment.NewLine &
                          "^FT0,29^A0N,20,19^FB400,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^BY2,3,72^FT88,143^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^FT0,157^A0N,12,19^FB400,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT0,60^A0N,20,19^FB400,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,185^A0N,20,19^FB400,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^PQ1,0,1,Y^XZ"
                ' A two-up layout: every field is printed twice, once in a 300-wide block at x 0
                ' and once at x 300, and the barcode is printed at x 38 and at x 335, so each
                ' label carries two copies.
                Case 3 '75 x 38 mm
                    txt = "^XA~TA000~JSN^LT0^MNW^MTT^PON^PMN^LH0,0^JMA^PR4,4~SD15^JUS^LRN^CI0^XZ" & Environment.NewLine &
                          "^XA" & Environment.NewLine &
                          "^MMT" & Environment.NewLine &
                          "^PW599" & Environment.NewLine &
                          "^LL0304" & Environment.NewLine &
                          "^LS0" & Environment.NewLine &
                          "^FT300,39^A0N,20,19^FB300,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^FT0,39^A0N,20,19^FB300,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^BY2,3,84^FT335,198^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^BY2,3,84^FT38,199^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^FT300,212^A0N,12,19^FB300,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT300,88^A0N,20,19^FB300,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,212^A0N,12,19^FB300,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT300,259^A0N,20,19^FB300,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^FT0,88^A0N,20,19^FB300,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,259^A0N,20,19^FB300,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^PQ1,0,1,Y^XZ"
                ' Two-up again, with halves 303 wide (x 0 and x 303) within ^PW607, and a shorter
                ' barcode height of 57 in place of 84. The left line_1 sits at y 62, while the
                ' right one sits at y 60.
                Case 4 '76 x 25 mm
                    txt = "^XA~TA000~JSN^LT0^MNW^MTT^PON^PMN^LH0,0^JMA^PR4,4~SD15^JUS^LRN^CI0^XZ" & Environment.NewLine &
                          "^XA" & Environment.NewLine &
                          "^MMT" & Environment.NewLine &
                          "^PW607" & Environment.NewLine &
                          "^LL0200" & Environment.NewLine &
                          "^LS0" & Environment.NewLine &
                          "^FT303,31^A0N,20,19^FB303,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^FT0,31^A0N,20,19^FB303,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^BY2,3,57^FT335,128^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^BY2,3,57^FT38,128^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^FT303,141^A0N,12,19^FB303,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT303,60^A0N,20,19^FB303,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,141^A0N,12,19^FB303,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT303,181^A0N,20,19^FB303,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^FT0,62^A0N,20,19^FB303,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,181^A0N,20,19^FB303,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^PQ1,0,1,Y^XZ"
                ' Two-up with 400-wide halves at x 0 and x 400 within ^PW799, and barcodes at x 90
                ' and x 490.
                Case 5 '100 x 25 mm
                    txt = "^XA~TA000~JSN^LT0^MNW^MTT^PON^PMN^LH0,0^JMA^PR4,4~SD15^JUS^LRN^CI0^XZ" & Environment.NewLine &
                          "^XA" & Environment.NewLine &
                          "^MMT" & Environment.NewLine &
                          "^PW799" & Environment.NewLine &
                          "^LL0200" & Environment.NewLine &
                          "^LS0" & Environment.NewLine &
                          "^FT400,30^A0N,20,19^FB400,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^FT0,30^A0N,20,19^FB400,1,0,C^FD[header_1]^FS" & Environment.NewLine &
                          "^BY2,3,57^FT490,128^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^BY2,3,57^FT90,128^BCN,,N,N" & Environment.NewLine &
                          "^FD>:[barcode_seq]^FS" & Environment.NewLine &
                          "^FT400,141^A0N,12,19^FB400,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT400,62^A0N,20,19^FB400,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,141^A0N,12,19^FB400,1,0,C^FD[barcode_seq]^FS" & Environment.NewLine &
                          "^FT400,181^A0N,20,19^FB400,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^FT0,62^A0N,20,19^FB400,1,0,C^FD[line_1]^FS" & Environment.NewLine &
                          "^FT0,181^A0N,20,19^FB400,1,0,C^FD[line_2]^FS" & Environment.NewLine &
                          "^PQ1,0,1,Y^XZ"
            End Select

            ' Reached for every non-zero index, including values that matched no Case.
            TemplateTextBox.Text = txt
        End If
    End Sub

End Class
