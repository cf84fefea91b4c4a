' Loads and saves the QR code settings for printed bills. They are kept as key/value rows in an
' AppConfig table, where ConfigType is the key and ConfigValue holds the text. On load the form
' reads six keys into two check boxes, a combo box and three text boxes. Changing the combo box's
' selection shows the fields that apply to that type and resizes the form. Saving checks the
' fields the chosen type requires, then deletes and reinserts every key inside one transaction,
' commits it, refreshes the dashboard, sets the printer's layout flag and may start a report
' rebuild thread. A single connection object belongs to the form and is opened and closed around
' each load and each save.
Imports System.Data.SqlServerCe

Public Class QrCodeSetupForm

#Region "Declarations"

    ''' <summary>
    ''' Connection string, read once in the constructor and used only to build the connection below.
    ''' </summary>
    Dim constr As String
    ''' <summary>
    ''' The one connection shared by FillQrData and SaveButton_Click. It is created closed, and each
    ''' of those methods opens it on entry and closes it on its normal exit, so neither may be
    ''' entered while the other still holds it open.
    ''' </summary>
    Dim con As SqlCeConnection

#End Region

#Region "Main"

    ''' <summary>
    ''' Builds the connection object before InitializeComponent runs. Nothing is opened here; the
    ''' first open happens in FillQrData during Load.
    ''' </summary>
    Public Sub New()

        constr = BillingData.GetConnectionString()
        con = New SqlCeConnection(constr)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs once the designer controls exist, so FillQrData can safely assign to them.
    ''' </summary>
    Private Sub QrCodeSetupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Gives the window the same icon that the running executable file carries.
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Setting the combo box's selection inside FillQrData raises SelectedIndexChanged whenever
        ' the index actually changes, and that handler is what arranges the fields and the form
        ' height for the loaded type.
        FillQrData()

    End Sub

    ''' <summary>
    ''' Runs six single-value queries in a fixed order and reads only the first row of each. If a
    ''' key has no row, the check boxes are cleared and the combo box goes to its first item, while
    ''' the text boxes keep their current text. If the value is NULL, the combo box still goes to
    ''' its first item, but the check boxes and text boxes are left as they are.
    ''' </summary>
    Private Sub FillQrData()

        con.Open()

        ' The key strings here must match the ones SaveButton_Click writes, character for
        ' character, or the saved value is never found again.
        Dim q As String = "Select ConfigValue from AppConfig where ConfigType = 'SHOW QR CODE'"
        Dim cmd As New SqlCeCommand(q, con)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        ' Only the first row is used. Saving deletes a key before inserting it, which keeps one
        ' row per key as long as the table is written only through this form.
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                ' The test is an exact, case-sensitive match: "YES" ticks the box, and any other
                ' text such as "yes" or "NO" clears it.
                If dr.Item("ConfigValue").ToString = "YES" Then ShowQrCodeCheckBox.Checked = True Else ShowQrCodeCheckBox.Checked = False
            End If
        Else
            ShowQrCodeCheckBox.Checked = False
        End If
        ' Each reader is closed before the next command is run on the same connection.
        dr.Close()

        q = "Select ConfigValue from AppConfig where ConfigType = 'QR CODE TYPE'"
        cmd = New SqlCeCommand(q, con)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                ' The stored text is the combo box item text that was saved from SelectedItem, so
                ' it selects that same item again.
                QrCodeTypeComboBox.SelectedItem = dr.Item("ConfigValue").ToString
            Else
                ' A NULL type falls back to the first item, which is the layout with the seller
                ' name and UPI ID fields.
                QrCodeTypeComboBox.SelectedIndex = 0
            End If
        Else
            QrCodeTypeComboBox.SelectedIndex = 0
        End If
        dr.Close()

        q = "Select ConfigValue from AppConfig where ConfigType = 'QR CODE SELLER NAME'"
        cmd = New SqlCeCommand(q, con)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                ' Assigned as stored. Values are trimmed when saved, so no trimming is needed
                ' here.
                SellerNameTextBox.Text = dr.Item("ConfigValue").ToString
            End If
        End If
        dr.Close()

        q = "Select ConfigValue from AppConfig where ConfigType = 'QR CODE UPI ID'"
        cmd = New SqlCeCommand(q, con)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                UpiIdTextBox.Text = dr.Item("ConfigValue").ToString
            End If
        End If
        dr.Close()

        q = "Select ConfigValue from AppConfig where ConfigType = 'QR CODE WEB LINK'"
        cmd = New SqlCeCommand(q, con)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                WebLinkTextBox.Text = dr.Item("ConfigValue").ToString
            End If
        End If
        dr.Close()

        q = "Select ConfigValue from AppConfig where ConfigType = 'QR CODE UPI AMOUNT LOCK'"
        cmd = New SqlCeCommand(q, con)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("ConfigValue") Is DBNull.Value Then
                ' Same exact "YES" rule as the show-QR flag.
                If dr.Item("ConfigValue").ToString = "YES" Then LockAmountCheckBox.Checked = True Else LockAmountCheckBox.Checked = False
            End If
        Else
            LockAmountCheckBox.Checked = False
        End If
        dr.Close()

        ' All readers are already closed, so the connection can be closed and is ready for
        ' SaveButton_Click to open again.
        con.Close()

    End Sub

    ''' <summary>
    ''' Chooses one of three layouts from the selected index. Index 0 shows the seller name, UPI ID
    ''' and amount lock controls. Index 1 shows only the web link. Every other index, including -1
    ''' when nothing is selected, hides all input boxes. Error icons for the fields that become
    ''' hidden are switched off as well.
    ''' </summary>
    Private Sub QrCodeTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles QrCodeTypeComboBox.SelectedIndexChanged

        Select Case QrCodeTypeComboBox.SelectedIndex

            Case 0

                SellerNameLabel.Visible = True
                SellerNameRequiredLabel.Visible = True
                UpiIdRequiredLabel.Visible = True
                SellerNameTextBox.Visible = True
                SellerNameTextBox.Enabled = True
                UpiIdTextBox.Visible = True
                UpiIdTextBox.Enabled = True
                WebLinkLabel.Visible = False
                WebLinkRequiredLabel.Visible = False
                WebLinkTextBox.Visible = False
                WebLinkTextBox.Enabled = False
                WebLinkErrorIcon.Visible = False
                LockAmountLabel.Visible = True
                LockAmountCheckBox.Visible = True
                ' In every layout the buttons group sits 18 pixels below the setup group, and the
                ' form is 126 pixels taller than that group. For example, 186 + 18 = 204 and 186 +
                ' 126 = 312.
                SetupGroupBox.Height = 186
                ActionGroupBox.Location = New Point(377, 204)
                Me.Height = 312

            Case 1

                SellerNameLabel.Visible = False
                SellerNameRequiredLabel.Visible = False
                UpiIdRequiredLabel.Visible = False
                SellerNameTextBox.Visible = False
                SellerNameTextBox.Enabled = False
                UpiIdTextBox.Visible = False
                UpiIdTextBox.Enabled = False
                WebLinkLabel.Visible = True
                WebLinkRequiredLabel.Visible = True
                WebLinkTextBox.Visible = True
                WebLinkTextBox.Enabled = True
                SellerNameErrorIcon.Visible = False
                UpiIdErrorIcon.Visible = False
                LockAmountLabel.Visible = False
                LockAmountCheckBox.Visible = False
                ' Web link layout: 123 + 18 = 141 for the buttons group, and 123 + 126 = 249 for
                ' the form height.
                SetupGroupBox.Height = 123
                ActionGroupBox.Location = New Point(377, 141)
                Me.Height = 249

            ' This branch also handles SelectedIndex -1. Saving with this layout asks for no
            ' required fields.
            Case Else

                SellerNameLabel.Visible = False
                SellerNameRequiredLabel.Visible = False
                UpiIdRequiredLabel.Visible = False
                SellerNameTextBox.Visible = False
                SellerNameTextBox.Enabled = False
                UpiIdTextBox.Visible = False
                UpiIdTextBox.Enabled = False
                WebLinkLabel.Visible = False
                WebLinkRequiredLabel.Visible = False
                WebLinkTextBox.Visible = False
                WebLinkTextBox.Enabled = False
                SellerNameErrorIcon.Visible = False
                UpiIdErrorIcon.Visible = False
                WebLinkErrorIcon.Visible = False
                ' Compact layout: 88 + 18 = 106 for the buttons group, and 88 + 126 = 214 for the
                ' form height.
                SetupGroupBox.Height = 88
                ActionGroupBox.Location = New Point(377, 106)
                Me.Height = 214

        End Select

        If QrCodeTypeComboBox.SelectedIndex <> 0 Then

            SellerNameRequiredLabel.Visible = False
            UpiIdRequiredLabel.Visible = False
            SellerNameTextBox.Enabled = False
            UpiIdTextBox.Enabled = False

        Else

            SellerNameRequiredLabel.Visible = True
            UpiIdRequiredLabel.Visible = True
            SellerNameTextBox.Enabled = True
            UpiIdTextBox.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then checks the required fields, then runs twelve commands in one
    ''' transaction: a delete followed by an insert for each of the six keys, in the same order
    ''' FillQrData reads them. If any command fails, the transaction is rolled back, the failure is
    ''' shown and logged, and the method returns.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click

        ' Answering No returns before anything is checked or written.
        If MessageBox.Show("Are you sure to save QR code setup?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

        ' Clears every error icon first, so that only problems found in this attempt are marked.
        SellerNameErrorIcon.Visible = False
        UpiIdErrorIcon.Visible = False
        WebLinkErrorIcon.Visible = False

        ' Validation depends on the selected type. Any index other than 0 or 1 goes straight on to
        ' saving with no required fields.
        Select Case QrCodeTypeComboBox.SelectedIndex

            Case 0

                ' Trim treats a box holding only spaces as empty. Each box is then marked on its
                ' own, so a blank seller name with a filled UPI ID shows only the seller name
                ' icon.
                If Trim(SellerNameTextBox.Text) = "" OrElse Trim(UpiIdTextBox.Text) = "" Then

                    If Trim(SellerNameTextBox.Text) = "" Then SellerNameErrorIcon.Visible = True Else SellerNameErrorIcon.Visible = False
                    If Trim(UpiIdTextBox.Text) = "" Then UpiIdErrorIcon.Visible = True Else UpiIdErrorIcon.Visible = False
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                End If

            Case 1

                ' For the web link type, only the web link box is required.
                If Trim(WebLinkTextBox.Text) = "" Then

                    If Trim(WebLinkTextBox.Text) = "" Then WebLinkErrorIcon.Visible = True Else WebLinkErrorIcon.Visible = False
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                End If

        End Select

        ' All six values are written whatever the type, so text left in hidden boxes is saved too.
        ' For example, choosing web link keeps whatever seller name was typed earlier.
        Dim webadd As String = Trim(WebLinkTextBox.Text)
        Dim seller As String = Trim(SellerNameTextBox.Text)
        Dim upi As String = Trim(UpiIdTextBox.Text)
        ' Convert.ToString turns a missing selection (Nothing) into an empty string, so the type
        ' row is still written.
        Dim qrtype As String = Convert.ToString(QrCodeTypeComboBox.SelectedItem)
        ' Flags are stored as "YES" or "NO", which are the values FillQrData compares against.
        Dim showqr As String = "NO"
        Dim lockamt As String = "NO"
        If LockAmountCheckBox.Checked = True Then lockamt = "YES"
        If ShowQrCodeCheckBox.Checked = True Then showqr = "YES"

        Dim q As String = String.Empty
        con.Open()
        ' Every command below is enlisted in this transaction, so a rollback also undoes the
        ' deletes and inserts that already succeeded during this save.
        Dim trn As SqlCeTransaction = con.BeginTransaction

        ' Deleting before inserting leaves exactly one row per key, and it works whether or not
        ' the row existed before. An UPDATE on its own would write nothing when the row is
        ' missing.
        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "SHOW QR CODE")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' After a successful rollback the earlier settings remain as they were
                        ' before Save was pressed.
                        trn.Rollback()
                    Catch ex2 As Exception
                        ' Logs the rollback failure, keeping the first 250 characters of the
                        ' exception text. The tag marks which step failed.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Closes the connection before the message box, so the next save or load can
                    ' open it again.
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The log tags are numbered 1 to 12 in the order the commands run, and an "RB"
                    ' suffix marks a failed rollback. This lets the log show exactly which command
                    ' broke.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 1")
                    Exit Sub
                End Try
            End With
        End Using

        ' The parameters are named, so adding @ConfigType before @ConfigValue does not have to
        ' follow the column order in the statement.
        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "SHOW QR CODE")
                .Parameters.AddWithValue("@ConfigValue", showqr)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 2")
                    Exit Sub
                End Try
            End With
        End Using

        ' From here on the same delete-then-insert pattern, with the same failure handling,
        ' repeats for each remaining key.
        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE TYPE")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 3")
                    Exit Sub
                End Try
            End With
        End Using

        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE TYPE")
                ' Saves the visible item text, not the index. Loading looks the item up again by
                ' this text.
                .Parameters.AddWithValue("@ConfigValue", qrtype)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 4")
                    Exit Sub
                End Try
            End With
        End Using

        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE SELLER NAME")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 5")
                    Exit Sub
                End Try
            End With
        End Using

        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE SELLER NAME")
                ' Saved trimmed, so any leading or trailing spaces typed by the user are dropped.
                .Parameters.AddWithValue("@ConfigValue", seller)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 6")
                    Exit Sub
                End Try
            End With
        End Using

        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE UPI ID")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 7")
                    Exit Sub
                End Try
            End With
        End Using

        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE UPI ID")
                ' Saved trimmed, even when the current type hides this box.
                .Parameters.AddWithValue("@ConfigValue", upi)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 8")
                    Exit Sub
                End Try
            End With
        End Using

        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE WEB LINK")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 9")
                    Exit Sub
                End Try
            End With
        End Using

        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE WEB LINK")
                ' Saved trimmed, even when the current type hides this box.
                .Parameters.AddWithValue("@ConfigValue", webadd)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 10")
                    Exit Sub
                End Try
            End With
        End Using

        q = "Delete from AppConfig where ConfigType = @ConfigType"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE UPI AMOUNT LOCK")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 11")
                    Exit Sub
                End Try
            End With
        End Using

        q = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        Using cmdinsert As New SqlCeCommand
            With cmdinsert
                .Transaction = trn
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = q
                .Parameters.AddWithValue("@ConfigType", "QR CODE UPI AMOUNT LOCK")
                ' The amount lock flag is saved even though that check box is hidden for the web
                ' link type.
                .Parameters.AddWithValue("@ConfigValue", lockamt)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "QR Save 12 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then con.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "QR Save 12")
                    Exit Sub
                End Try
            End With
        End Using

        ' Reached only after all twelve commands succeed. Immediate mode writes the changes to the
        ' database file before Commit returns.
        trn.Commit(CommitMode.Immediate)
        If con.State = ConnectionState.Open Then con.Close()
        ' String.Format with no placeholders returns the message text unchanged.
        MessageBox.Show(String.Format("QR Code Setup Saved Successfully", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        DatabaseLogging.LogEvent(String.Format("QR code saved successfully", String.Empty), "User", "QR Save")
        ' Runs after the commit, so anything the dashboard reads from AppConfig at this point
        ' already sees the new rows.
        My.Forms.DashboardForm.LoadSettings()
        ' The layout flag is written before the worker thread starts, so it is in place when
        ' PrepareReports begins running. Print tables not made yet are made, with the new flag,
        ' by the next print.
        If ShowQrCodeCheckBox.Checked = True Then InvoicePrinter2._useQrLayout = True Else InvoicePrinter2._useQrLayout = False
        ' A rebuild thread is started only when the print tables already exist. The thread is not
        ' awaited, so the form closes while it may still be running.
        If InvoicePrinter2._tablesInitialized = True Then
            Dim t2 As New Threading.Thread(AddressOf InvoicePrinter2.PrepareReports)
            t2.Start()
        End If
        ' Closes the form only after the commit, the flag change and the optional thread start
        ' have all happened.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, and nothing in the database changes.
    ''' </summary>
    Private Sub QrCodeSetupForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True

    End Sub

#End Region

End Class
