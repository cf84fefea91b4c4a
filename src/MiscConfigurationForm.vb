' Loads and saves application settings stored as ConfigType/ConfigValue rows in the AppConfig
' table of a SQL Server Compact database, and offers two maintenance actions. On load, loadconfig
' reads each setting into the form's controls and records in a Boolean field whether that
' setting's row exists. Each save handler later reads that field to choose UPDATE or INSERT. Every
' database method opens the one shared connection, runs its writes in a single transaction and
' closes the connection again. The weight machine sync fetches six values from a web service
' before writing anything, and the store reset empties nine online store tables.
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports System.IO
Imports System.Text
Imports System.Net

Public Class MiscConfigurationForm

    ''' <summary>
    ''' Read once when the form instance is created. ReadSCon is the single connection that every
    ''' method here opens and closes in turn, so each method expects it to be closed on entry;
    ''' SqlCeConnection.Open throws if the connection is already open.
    ''' </summary>
    Dim ConnectionString As String = BillingData.GetConnectionString()
    Dim ReadSCon As New SqlCeConnection(ConnectionString)

    ''' <summary>
    ''' Only loadconfig sets these flags. Each one records whether a row for one ConfigType existed
    ''' when the form loaded, for example compatibleprint for COMPATIBLE PRINT and posinvparam for
    ''' POS INVOICE PARAM. The save handlers choose UPDATE when a flag is True and INSERT when it is
    ''' False. Nothing in this class changes a flag after an INSERT, but every handler that writes
    ''' through these flags closes the form once it commits, so a reopened form reads them fresh.
    ''' </summary>
    Dim compatibleprint As Boolean = False
    Dim invoiceparam As Boolean = False
    Dim posinvparam As Boolean = False
    Dim isscalefactoravailable As Boolean = False
    Dim isscalemode As Boolean = False
    Dim isinvcountcounter As Boolean = False
    Dim isinvcountclient As Boolean = False
    Dim isshowbranding As Boolean = False
    Dim isprintposinv As Boolean = False
    Dim isMapGeneralSalePrice As Boolean = False
    Dim isMapSalePrice2 As Boolean = False
    Dim isMapSalePrice3 As Boolean = False
    Dim isRestroTranTypeOptional As Boolean = False
    Dim isRestroTranType As Boolean = False
    Dim isdeliverytermstag As Boolean = False

    ''' <summary>
    ''' The font list is filled before loadconfig runs, so settings are read into a fully populated
    ''' form. When AccessControl.IsAdminMode is True, only the weight machine sync button is
    ''' disabled; the other buttons keep their designer state.
    ''' </summary>
    Private Sub frmdeveloperoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        loadprintingfont()
        loadconfig()
        If AccessControl.IsAdminMode Then
            WeightSyncButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs one SELECT per setting, one after another on the shared connection, reusing the same
    ''' command and reader variables. Only the first matching row of each query is read, so any
    ''' extra rows with the same ConfigType are ignored. The result of Read decides the row-exists
    ''' flag, and the value decides the control state. A missing row and a NULL value both lead to
    ''' the same default in every branch below.
    ''' </summary>
    Private Sub loadconfig()

        ' The connection stays open across all fourteen queries and is closed once, after the last
        ' reader.
        ReadSCon.Open()

        Dim data As String

        data = "Select ConfigValue from AppConfig where ConfigType = 'RESTRO BILL TYPE OPTIONAL'"

        Dim command As SqlCeCommand = New SqlCeCommand(data, ReadSCon)
        ' Read returns True only when a matching row exists. That result, not the value, sets the
        ' flag the save handler uses later.
        Dim ReadSReader As SqlCeDataReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isRestroTranTypeOptional = True
            ' Checkbox rule shared by the other YES/NO settings: a NULL value ticks the box, the
            ' exact text YES ticks it, and any other text, such as NO, leaves it unticked.
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                If ReadSReader("ConfigValue").ToString = "YES" Then
                    OptionalTypeCheck.Checked = True
                Else
                    OptionalTypeCheck.Checked = False
                End If
            Else
                OptionalTypeCheck.Checked = True
            End If
        Else
            ' A missing row ticks the box too, so a fresh database shows the option as enabled.
            ' Because the flag is False, the first save inserts the row.
            isRestroTranTypeOptional = False
            OptionalTypeCheck.Checked = True
        End If

        ' The reader is closed before the command is replaced, so no reader is left pending on the
        ' connection when the next query runs.
        ReadSReader.Close()

        ' RESTRO BILL TYPE stores the text of the chosen combo item rather than its index, so it
        ' is matched back against the combo's items by value.
        data = "Select ConfigValue from AppConfig where ConfigType = 'RESTRO BILL TYPE'"

        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isRestroTranType = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                TransactionTypeCombo.SelectedItem = ReadSReader("ConfigValue").ToString
            Else
                ' A NULL value and a missing row both fall back to the first item in the list.
                TransactionTypeCombo.SelectedIndex = 0
            End If
        Else
            isRestroTranType = False
            TransactionTypeCombo.SelectedIndex = 0
        End If

        ReadSReader.Close()

        '_____________PRINTING CONFIG_____________

        data = "Select ConfigValue from AppConfig where ConfigType = 'SHOW BRANDING'"
        ' SHOW BRANDING follows the same YES/NULL/missing rule as the optional bill type above and
        ' defaults to ticked.
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isshowbranding = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                If ReadSReader("ConfigValue").ToString = "YES" Then
                    BrandingCheck.Checked = True
                Else
                    BrandingCheck.Checked = False
                End If
            Else
                BrandingCheck.Checked = True
            End If
        Else
            isshowbranding = False
            BrandingCheck.Checked = True
        End If
        ReadSReader.Close()

        ' POS INVOICE PARAM and INVOICE PARAM each hold a width and a height joined by a colon,
        ' the format btnsave_Click writes. When the row exists but holds NULL, the two boxes keep
        ' their designer contents. The flag is still set, so a later save updates that row instead
        ' of adding a second one.
        data = "Select ConfigValue from AppConfig where ConfigType = 'POS INVOICE PARAM'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            posinvparam = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                Dim paramvalue As String = ReadSReader("ConfigValue").ToString
                ' Splits at the first colon. For 80:200, IndexOf returns 2, so Substring(0, 2)
                ' gives 80 for the width, and Remove(0, 3) strips 80: to leave 200 for the height.
                ' If a value has further colons, everything after the first one goes into the
                ' height box.
                PosWidthBox.Text = paramvalue.Substring(0, paramvalue.IndexOf(":"))
                paramvalue = paramvalue.Remove(0, paramvalue.IndexOf(":") + 1)
                PosHeightBox.Text = paramvalue
            End If
        Else
            posinvparam = False
        End If
        ReadSReader.Close()

        data = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE PARAM'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            invoiceparam = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                Dim paramvalue As String = ReadSReader("ConfigValue").ToString
                ' Same split for the regular invoice size: 210:297 gives 210 as the width and 297
                ' as the height.
                InvoiceWidthBox.Text = paramvalue.Substring(0, paramvalue.IndexOf(":"))
                paramvalue = paramvalue.Remove(0, paramvalue.IndexOf(":") + 1)
                InvoiceHeightBox.Text = paramvalue
            End If
        Else
            invoiceparam = False
        End If
        ReadSReader.Close()

        ' btnsave_Click stores this setting as YES or NULL. YES selects the second print version
        ' (index 1). Any other text, NULL or a missing row selects the first.
        data = "Select ConfigValue from AppConfig where ConfigType = 'COMPATIBLE PRINT'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            compatibleprint = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                If ReadSReader("ConfigValue").ToString = "YES" Then
                    PrintVersionCombo.SelectedIndex = 1
                Else
                    PrintVersionCombo.SelectedIndex = 0
                End If
            Else
                PrintVersionCombo.SelectedIndex = 0
            End If
        Else
            compatibleprint = False
            PrintVersionCombo.SelectedIndex = 0
        End If
        ReadSReader.Close()

        ' The scale factor is shown exactly as stored, with no parsing. A NULL value or a missing
        ' row leaves the box as designed.
        data = "Select ConfigValue from AppConfig where ConfigType = 'V2 SCALE FACTOR'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isscalefactoravailable = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                ScaleFactorBox.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isscalefactoravailable = False
        End If
        ReadSReader.Close()

        ' Like the bill type, the scale mode stores the selected item's text. A NULL value or a
        ' missing row selects item 0.
        data = "Select ConfigValue from AppConfig where ConfigType = 'V2 SCALE MODE'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isscalemode = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                ScaleModeCombo.SelectedItem = ReadSReader("ConfigValue").ToString
            Else
                ScaleModeCombo.SelectedIndex = 0
            End If
        Else
            isscalemode = False
            ScaleModeCombo.SelectedIndex = 0
        End If
        ReadSReader.Close()

        ' Both invoice count settings are plain text shown as stored. btnsave_Click writes them
        ' back trimmed and turns an empty box into NULL.
        data = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE COUNT COUNTER'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isinvcountcounter = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                CounterInvoiceCountBox.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isinvcountcounter = False
        End If
        ReadSReader.Close()

        data = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE COUNT CLIENT'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isinvcountclient = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                ClientInvoiceCountBox.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isinvcountclient = False
        End If
        ReadSReader.Close()

        ' Same YES rule as the other checkboxes, with ticked as the default when the row is
        ' missing or NULL. The value is compared directly rather than through ToString.
        data = "Select ConfigValue from AppConfig where ConfigType = 'PRINT POS INVOICE'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isprintposinv = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                If ReadSReader("ConfigValue") = "YES" Then
                    PosInvoicePrintCheck.Checked = True
                Else
                    PosInvoicePrintCheck.Checked = False
                End If
            Else
                PosInvoicePrintCheck.Checked = True
            End If
        Else
            PosInvoicePrintCheck.Checked = True
            isprintposinv = False
        End If
        ReadSReader.Close()

        ' The three field map settings hold free text. btnsavefieldmap_Click stores an empty box
        ' as an empty string rather than NULL, so after a save these come back through the
        ' non-NULL branch as empty text.
        data = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP GENERAL SALE PRICE'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isMapGeneralSalePrice = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                GeneralPriceBox.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isMapGeneralSalePrice = False
        End If
        ReadSReader.Close()

        data = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP SALE PRICE 2'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isMapSalePrice2 = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                SalePrice2Box.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isMapSalePrice2 = False
        End If
        ReadSReader.Close()

        data = "Select ConfigValue from AppConfig where ConfigType = 'FIELD MAP SALE PRICE 3'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isMapSalePrice3 = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                SalePrice3Box.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isMapSalePrice3 = False
        End If
        ReadSReader.Close()

        ' Free text saved by btnsavetermstag_Click. A NULL value leaves the box as designed.
        data = "Select ConfigValue from AppConfig where ConfigType = 'DELIVERY TERMS TAG'"
        command = New SqlCeCommand(data, ReadSCon)
        ReadSReader = command.ExecuteReader()
        If ReadSReader.Read Then
            isdeliverytermstag = True
            If ReadSReader("ConfigValue") IsNot DBNull.Value Then
                DeliveryTermsBox.Text = ReadSReader("ConfigValue").ToString
            End If
        Else
            isdeliverytermstag = False
        End If
        ReadSReader.Close()

        ReadSCon.Close()

    End Sub

    ''' <summary>
    ''' Saves the printing group. After the confirmation and the width/height checks, it turns
    ''' control states into strings, then writes nine settings inside one transaction in this order:
    ''' SHOW BRANDING, POS INVOICE PARAM, INVOICE PARAM, COMPATIBLE PRINT, V2 SCALE FACTOR, V2 SCALE
    ''' MODE, INVOICE COUNT COUNTER, INVOICE COUNT CLIENT and PRINT POS INVOICE. The first failing
    ''' statement rolls back the earlier ones, so either all nine change or none do.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles PrintSaveButton.Click

        Dim SaveDialogResult As DialogResult
        SaveDialogResult = MessageBox.Show("Are you sure to update printing configuration?",
                                           "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button1)

        ' Any answer other than No goes on to validation and saving.
        If SaveDialogResult = DialogResult.No Then
            Exit Sub
        End If

        ' A size pair is valid only when both boxes are filled or both are blank after trimming.
        ' This check and the next one reject the two half-filled cases. In VB, Not binds tighter
        ' than And, so this test reads as (width not blank) And (height blank).
        If Not Trim(PosWidthBox.Text) = "" And Trim(PosHeightBox.Text) = "" Then
            MessageBox.Show("Please enter valid pos invoice parameters!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Trim(PosWidthBox.Text) = "" And Not Trim(PosHeightBox.Text) = "" Then
            MessageBox.Show("Please enter valid pos invoice parameters!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The regular invoice size pair is checked the same way, so both parts are set or both are
        ' blank before InvoiceParamValue is built.
        If Not Trim(InvoiceWidthBox.Text) = "" And Trim(InvoiceHeightBox.Text) = "" Then
            MessageBox.Show("Please enter valid invoice parameters!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Trim(InvoiceWidthBox.Text) = "" And Not Trim(InvoiceHeightBox.Text) = "" Then
            MessageBox.Show("Please enter valid invoice parameters!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' SHOW BRANDING and PRINT POS INVOICE start as YES and become NO when unticked, so they
        ' are never empty and never stored as NULL. The other values start empty and are written
        ' as NULL if they are still empty.
        Dim ShouldShowBrand As String = "YES"
        Dim PrintParam As String = String.Empty
        Dim InvoiceParamValue As String = String.Empty
        Dim CompatilePrint As String = String.Empty
        Dim PoSInvWidth As String = String.Empty
        Dim PoSInvHeight As String = String.Empty
        Dim InvWidth As String = String.Empty
        Dim InvHeight As String = String.Empty
        Dim ScaleFactor As String = String.Empty
        ' If no item is selected, SelectedItem is Nothing. VB treats Nothing as equal to an empty
        ' string, so the later String.Empty test stores NULL in that case.
        Dim ScaleMode As String = ScaleModeCombo.SelectedItem
        Dim InvCountCounter As String = Trim(CounterInvoiceCountBox.Text)
        Dim InvCountClient As String = Trim(ClientInvoiceCountBox.Text)
        Dim PrintPoSInv As String = "YES"

        If BrandingCheck.Checked = False Then
            ShouldShowBrand = "NO"
        End If

        If PosInvoicePrintCheck.Checked = False Then
            PrintPoSInv = "NO"
        End If

        ' Only index 1 produces YES. Index 0 leaves the value empty, which is saved as NULL, and
        ' loadconfig reads NULL back as index 0.
        If PrintVersionCombo.SelectedIndex = 1 Then
            CompatilePrint = "YES"
        End If

        ' Each size value is trimmed, so spaces around the digits are never stored. A blank box
        ' leaves its part empty.
        If Not Trim(PosWidthBox.Text) = "" Then
            PoSInvWidth = Trim(PosWidthBox.Text)
        End If

        If Not Trim(PosHeightBox.Text) = "" Then
            PoSInvHeight = Trim(PosHeightBox.Text)
        End If

        If Not Trim(InvoiceWidthBox.Text) = "" Then
            InvWidth = Trim(InvoiceWidthBox.Text)
        End If

        If Not Trim(InvoiceHeightBox.Text) = "" Then
            InvHeight = Trim(InvoiceHeightBox.Text)
        End If

        ' Joins the pair as width:height, the format loadconfig splits; 80 and 200 give 80:200.
        ' The checks above guarantee both parts are set or both are empty, so an empty PrintParam
        ' means the user cleared both boxes, and NULL is stored.
        If Not PoSInvWidth = String.Empty And Not PoSInvHeight = String.Empty Then
            PrintParam = PoSInvWidth & ":" & PoSInvHeight
        End If

        If Not InvWidth = String.Empty And Not InvHeight = String.Empty Then
            InvoiceParamValue = InvWidth & ":" & InvHeight
        End If

        ' The scale factor is kept as trimmed text with no numeric check, so whatever the user
        ' typed is saved.
        If Not Trim(ScaleFactorBox.Text) = "" Then
            ScaleFactor = Trim(ScaleFactorBox.Text)
        End If

        ' ReadDel holds the SQL text for the current statement. It is reset before each setting,
        ' so each command carries exactly one UPDATE or one INSERT.
        Dim ReadDel As String = String.Empty

        ' Every command below joins this transaction through its Transaction property and runs on
        ' ReadSCon, so nothing becomes visible to other connections until Commit.
        ReadSCon.Open()

        Dim ReadSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        ' If the row existed at load time it is updated in place; otherwise a new row is inserted.
        ' Every setting uses the same two parameterised statements, with @ConfigValue and
        ' @ConfigType.
        If isshowbranding = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", ShouldShowBrand)
                .Parameters.AddWithValue("@ConfigType", "SHOW BRANDING")
            End With
            ' On failure the transaction is rolled back first. Then the connection is closed, the
            ' user is told, and the first 250 characters of the exception text are logged with a
            ' label naming the step. If Rollback itself throws, that error is logged instead and
            ' the handler exits at once. Each later statement block in the save handlers follows
            ' this pattern with its own label.
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha1 As Exception
                    DatabaseLogging.LogEvent(excha1.ToString.Substring(0, 250), "Error", "Dev Settings Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 1")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' posinvparam decides whether the combined POS width:height value replaces the existing
        ' row or creates a new one.
        If posinvparam = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                ' An empty value is sent as DBNull, so the column holds NULL. loadconfig treats
                ' NULL as unset and leaves the size boxes as designed.
                If PrintParam = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", PrintParam)
                End If
                .Parameters.AddWithValue("@ConfigType", "POS INVOICE PARAM")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha2 As Exception
                    DatabaseLogging.LogEvent(excha2.ToString.Substring(0, 250), "Error", "Dev Settings Save 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 2")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' Same UPDATE-or-INSERT choice for the regular invoice size, using the flag set while
        ' INVOICE PARAM was loaded.
        If invoiceparam = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If InvoiceParamValue = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", InvoiceParamValue)
                End If
                .Parameters.AddWithValue("@ConfigType", "INVOICE PARAM")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha3 As Exception
                    DatabaseLogging.LogEvent(excha3.ToString.Substring(0, 250), "Error", "Dev Settings Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 3")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' The flag refers to whether the COMPATIBLE PRINT row exists, not to which print version
        ' is selected.
        If compatibleprint = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                ' Index 0 leaves CompatilePrint empty, so this branch stores NULL rather than a NO
                ' value.
                If CompatilePrint = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", CompatilePrint)
                End If
                .Parameters.AddWithValue("@ConfigType", "COMPATIBLE PRINT")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha4 As Exception
                    DatabaseLogging.LogEvent(excha4.ToString.Substring(0, 250), "Error", "Dev Settings Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 4")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' Same UPDATE-or-INSERT choice for V2 SCALE FACTOR. An empty box becomes NULL.
        If isscalefactoravailable = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If ScaleFactor = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", ScaleFactor)
                End If
                .Parameters.AddWithValue("@ConfigType", "V2 SCALE FACTOR")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha5 As Exception
                    DatabaseLogging.LogEvent(excha5.ToString.Substring(0, 250), "Error", "Dev Settings Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 5")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' Same choice for V2 SCALE MODE. A Nothing selection counts as empty and is stored as
        ' NULL.
        If isscalemode = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If ScaleMode = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", ScaleMode)
                End If
                .Parameters.AddWithValue("@ConfigType", "V2 SCALE MODE")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha5 As Exception
                    DatabaseLogging.LogEvent(excha5.ToString.Substring(0, 250), "Error", "Dev Settings Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 5")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' The two invoice count settings are written as trimmed text, and a blank box becomes
        ' NULL. loadconfig then leaves the box as designed.
        If isinvcountcounter = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If InvCountCounter = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", InvCountCounter)
                End If
                .Parameters.AddWithValue("@ConfigType", "INVOICE COUNT COUNTER")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha6 As Exception
                    DatabaseLogging.LogEvent(excha6.ToString.Substring(0, 250), "Error", "Dev Settings Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 6")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        If isinvcountclient = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If InvCountClient = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", InvCountClient)
                End If
                .Parameters.AddWithValue("@ConfigType", "INVOICE COUNT CLIENT")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha7 As Exception
                    DatabaseLogging.LogEvent(excha7.ToString.Substring(0, 250), "Error", "Dev Settings Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 7")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        ' PrintPoSInv is always YES or NO, so the NULL branch below is never taken for this
        ' setting.
        If isprintposinv = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                If PrintPoSInv = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", PrintPoSInv)
                End If
                .Parameters.AddWithValue("@ConfigType", "PRINT POS INVOICE")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha8 As Exception
                    DatabaseLogging.LogEvent(excha8.ToString.Substring(0, 250), "Error", "Dev Settings Save 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 8")
                Exit Sub
            End Try
        End Using

        ' Commits all nine statements together. CommitMode.Immediate makes SQL Server Compact
        ' flush the changes to the database file before the call returns.
        ReadSTrans.Commit(CommitMode.Immediate)

        ' After a successful commit, the dashboard reloads its settings so the new values take
        ' effect there. PrintSettingsForm then receives focus and this form closes.
        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
        MessageBox.Show("Printing Configuration Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        My.Forms.DashboardForm.LoadSettings()
        My.Forms.PrintSettingsForm.Focus()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, and unsaved edits in any group are discarded.
    ''' </summary>
    Private Sub frmdeveloperoptions_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits and control characters such as Backspace and blocks every other key,
    ''' including the colon that separates width and height in storage. The three handlers below
    ''' apply the same rule to the other size boxes.
    ''' </summary>
    Private Sub txtinvoiceheight_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InvoiceHeightBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtinvoicewidth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InvoiceWidthBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtposheight_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PosHeightBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtposwidth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PosWidthBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the three field map settings in one transaction, with the same UPDATE-or-INSERT choice
    ''' as the printing save. Unlike that save, an empty box is written as an empty string and never
    ''' as NULL.
    ''' </summary>
    Private Sub btnsavefieldmap_Click(sender As Object, e As EventArgs) Handles FieldMapSaveButton.Click

        Dim SaveDialogResult As DialogResult
        SaveDialogResult = MessageBox.Show("Are you sure to update field mapping?",
                                           "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button1)

        If SaveDialogResult = DialogResult.No Then
            Exit Sub
        End If

        Dim MapGeneralSalePrice As String = String.Empty
        Dim MapSalePrice2 As String = String.Empty
        Dim MapSalePrice3 As String = String.Empty

        ' Trimmed text is stored, so a box holding only spaces is saved as an empty string.
        If Not Trim(GeneralPriceBox.Text) = "" Then
            MapGeneralSalePrice = Trim(GeneralPriceBox.Text)
        End If

        If Not Trim(SalePrice2Box.Text) = "" Then
            MapSalePrice2 = Trim(SalePrice2Box.Text)
        End If

        If Not Trim(SalePrice3Box.Text) = "" Then
            MapSalePrice3 = Trim(SalePrice3Box.Text)
        End If

        Dim ReadDel As String = String.Empty

        ' The connection is opened only after the confirmation, so cancelling leaves it closed.
        ReadSCon.Open()

        Dim ReadSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        ' isMapGeneralSalePrice, isMapSalePrice2 and isMapSalePrice3 are checked separately, so in
        ' one save some rows can be updated while others are inserted.
        If isMapGeneralSalePrice = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                ' The value is passed as-is, including an empty string, which is why this group
                ' never writes NULL.
                .Parameters.AddWithValue("@ConfigValue", MapGeneralSalePrice)
                .Parameters.AddWithValue("@ConfigType", "FIELD MAP GENERAL SALE PRICE")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha4 As Exception
                    DatabaseLogging.LogEvent(excha4.ToString.Substring(0, 250), "Error", "Config Map Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Config Map Save 1")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        If isMapSalePrice2 = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", MapSalePrice2)
                .Parameters.AddWithValue("@ConfigType", "FIELD MAP SALE PRICE 2")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha4 As Exception
                    DatabaseLogging.LogEvent(excha4.ToString.Substring(0, 250), "Error", "Config Map Save 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Config Map Save 2")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        If isMapSalePrice3 = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", MapSalePrice3)
                .Parameters.AddWithValue("@ConfigType", "FIELD MAP SALE PRICE 3")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha4 As Exception
                    DatabaseLogging.LogEvent(excha4.ToString.Substring(0, 250), "Error", "Config Map Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Config Map Save 3")
                Exit Sub
            End Try
        End Using

        ' Commits all three mappings together, then refreshes the dashboard and closes the form in
        ' the same order as the printing save.
        ReadSTrans.Commit(CommitMode.Immediate)

        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
        MessageBox.Show("Field Mapping Configuration Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        My.Forms.DashboardForm.LoadSettings()
        My.Forms.PrintSettingsForm.Focus()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills FontCombo with a Select placeholder at index 0, followed by the name of each installed
    ''' font family. The Contains test skips names already listed, so each name appears once. Any
    ''' exception while enumerating is swallowed, leaving the names added so far and possibly no
    ''' selection.
    ''' </summary>
    Private Sub loadprintingfont()
        FontCombo.Items.Insert(0, "Select")
        Dim FontCol As New Drawing.Text.InstalledFontCollection
        Try
            For Each family As FontFamily In FontCol.Families
                If Not FontCombo.Items.Contains(family.Name) Then
                    FontCombo.Items.Add(family.Name)
                End If
            Next
            ' Shows the Select placeholder rather than a real font.
            FontCombo.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Saves the two restaurant settings in one transaction: RESTRO BILL TYPE OPTIONAL as YES or NO
    ''' from the checkbox, and RESTRO BILL TYPE as the selected combo text.
    ''' </summary>
    Private Sub btnrestrosave_Click(sender As Object, e As EventArgs) Handles RestroSaveButton.Click
        Dim SaveDialogResult As DialogResult
        SaveDialogResult = MessageBox.Show("Are you sure to update restro configuration?",
                                           "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button1)

        If SaveDialogResult = DialogResult.No Then
            Exit Sub
        End If

        ' Stores the item text, which loadconfig matches back through SelectedItem.
        Dim RestroTransType As String = TransactionTypeCombo.SelectedItem

        Dim RestroTransTypeOptional As String = "YES"

        ' The value is never empty: ticked gives YES and unticked gives NO.
        If OptionalTypeCheck.Checked = False Then
            RestroTransTypeOptional = "NO"
        End If

        ReadSCon.Open()

        Dim ReadSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        Dim ReadDel As String = String.Empty

        ' isRestroTranTypeOptional decides the first statement and isRestroTranType decides the
        ' second. They are independent, so one row can be updated while the other is inserted.
        If isRestroTranTypeOptional = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", RestroTransTypeOptional)
                .Parameters.AddWithValue("@ConfigType", "RESTRO BILL TYPE OPTIONAL")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha1 As Exception
                    DatabaseLogging.LogEvent(excha1.ToString.Substring(0, 250), "Error", "Dev Settings Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 1")
                Exit Sub
            End Try
        End Using

        ReadDel = String.Empty

        If isRestroTranType = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", RestroTransType)
                .Parameters.AddWithValue("@ConfigType", "RESTRO BILL TYPE")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha1 As Exception
                    DatabaseLogging.LogEvent(excha1.ToString.Substring(0, 250), "Error", "Dev Settings Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dev Settings Save 1")
                Exit Sub
            End Try
        End Using

        ' Both rows are committed together, then the dashboard reloads its settings and the form
        ' closes.
        ReadSTrans.Commit(CommitMode.Immediate)

        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
        MessageBox.Show("Restro Configuration Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        My.Forms.DashboardForm.LoadSettings()
        My.Forms.PrintSettingsForm.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the six LBWM settings with values fetched from a web service. The request and reply
    ''' are handled first, and the database is not touched until the reply has been parsed. A failed
    ''' request or an error reply exits before the connection is opened. Each of the six rows is
    ''' then deleted and reinserted in one transaction, so this path does not depend on the
    ''' load-time flags.
    ''' </summary>
    Private Sub btnsyncweight_Click(sender As Object, e As EventArgs) Handles WeightSyncButton.Click
        If MessageBox.Show("Are you sure to sync Weight Machine (Label Based) configuration from server?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Checked before any request, so an offline machine gets its own message rather than the
        ' generic failure from the Catch block below.
        If Not AppUtilities.IsInternetAvailable() Then
            MessageBox.Show("Internet connection not available!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' These default to empty strings. If the reply has fewer than six comma-separated parts,
        ' the missing values are saved as empty text.
        Dim LBWMTotalChars As String = String.Empty
        Dim LBWMStartsWithChar As String = String.Empty
        Dim LBWMItemRangeStart As String = String.Empty
        Dim LBWMItemRangeEnd As String = String.Empty
        Dim LBWMQtyRangeStart As String = String.Empty
        Dim LBWMQtyRangeEnd As String = String.Empty
        Dim LBWMResponse As String = String.Empty

        ' The wait cursor is set back to the default on each error exit in this handler.
        Cursor = Cursors.WaitCursor

        ' Builds the request body as an indented JSON object with three properties: Key, LicUserId
        ' taken from DashboardForm.LicenseUserId, and ApiType naming the sync. Closing the writer
        ' at the end of the Using block flushes the final brace into JsonData before the body is
        ' read.
        Dim JsonData As StringBuilder = New StringBuilder()
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(JsonData))
            writer.Formatting = Newtonsoft.Json.Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("Key")
            writer.WriteValue("5TS113@0b#0S360802")
            writer.WritePropertyName("LicUserId")
            writer.WriteValue(My.Forms.DashboardForm.LicenseUserId)
            writer.WritePropertyName("ApiType")
            writer.WriteValue("Label Weight Machine Sync")
            writer.WriteEndObject()
        End Using

        Try
            ' POSTs the JSON as UTF-8. ContentLength is the encoded byte count, which differs from
            ' the character count when the user id contains non-ASCII characters. It is set before
            ' the request stream is opened.
            Dim request As WebRequest = WebRequest.Create("https://www.vendorportal.example/api/lbwmsync.ashx")
            request.Method = "post"
            request.ContentType = "application/json"
            Dim byteData() As Byte = UTF8Encoding.UTF8.GetBytes(JsonData.ToString())
            request.ContentLength = byteData.Length
            Using postStream As Stream = request.GetRequestStream()
                postStream.Write(byteData, 0, byteData.Length)
                postStream.Close()
            End Using
            ' Reads the whole reply body as text. For HTTP requests, GetResponse throws on an
            ' error status, which lands in the Catch below.
            Using response As WebResponse = request.GetResponse()
                Using responseStream As Stream = response.GetResponseStream()
                    Using reader As StreamReader = New StreamReader(responseStream)
                        LBWMResponse = reader.ReadToEnd()
                        reader.Close()
                        responseStream.Close()
                        response.Close()
                    End Using
                End Using
            End Using

            ' Both checks are plain substring tests on the whole reply, so any reply containing
            ' Error anywhere counts as a failure. Error is tested before Not Available. Neither
            ' path touches the database.
            If LBWMResponse.Contains("Error") Then
                Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again" & Environment.NewLine & Environment.NewLine & "If issue persists, you may contact technical support for assistance.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), AppInfo.ErrorHelpUrl, "")
                Exit Sub
            End If

            If LBWMResponse.Contains("Not Available") Then
                Cursor = Cursors.Default
                MessageBox.Show("No Weight Machine Configuration Available!! Contact Vendor", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), AppInfo.ErrorHelpUrl, "")
                Exit Sub
            End If

            ' The reply is read as comma-separated values in a fixed order. For a,b,c,d,e,f,
            ' LBWMTotalChars gets a, LBWMStartsWithChar gets b, the item range gets c and d, and
            ' the quantity range gets e and f. StringSplitOptions.None keeps empty parts, so a,,c
            ' leaves the second slot empty. Parts after the sixth match no Case and are ignored.
            Dim msg() As String = LBWMResponse.Split(New String() {","}, StringSplitOptions.None)

            ' Counting starts at 1 so each Case number equals the part's position in the reply.
            Dim i As Integer = 1
            For Each amsg As String In msg
                Select Case i
                    Case 1
                        LBWMTotalChars = amsg
                    Case 2
                        LBWMStartsWithChar = amsg
                    Case 3
                        LBWMItemRangeStart = amsg
                    Case 4
                        LBWMItemRangeEnd = amsg
                    Case 5
                        LBWMQtyRangeStart = amsg
                    Case 6
                        LBWMQtyRangeEnd = amsg
                End Select
                i += 1
            Next

        Catch ex As Exception
            ' Any failure while sending the request or reading the reply ends here, before
            ' anything is written.
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again" & Environment.NewLine & Environment.NewLine & "If issue persists, you may contact technical support for assistance.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), AppInfo.ErrorHelpUrl, "")
            Exit Sub
        End Try

        ' Database phase. All twelve statements share one transaction, so a failure leaves the
        ' previous LBWM rows intact.
        ReadSCon.Open()

        Dim ReadSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        Dim ReadDel As String = String.Empty

        ' Deleting before inserting replaces the row whether or not it existed. It also leaves
        ' exactly one row for the ConfigType, even if several were present before.
        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMTotalChars")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 1")
                Exit Sub
            End Try
        End Using

        ' Inserts the parsed value as text. An empty part is stored as an empty string rather than
        ' NULL.
        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMTotalChars)
                .Parameters.AddWithValue("@ConfigType", "LBWMTotalChars")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 2")
                Exit Sub
            End Try
        End Using

        ' Same delete-then-insert pair for LBWMStartsWithChar.
        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMStartsWithChar")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 3")
                Exit Sub
            End Try
        End Using

        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMStartsWithChar)
                .Parameters.AddWithValue("@ConfigType", "LBWMStartsWithChar")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 4")
                Exit Sub
            End Try
        End Using

        ' Same pair for LBWMItemRangeStart. The item range end and the two quantity range values
        ' follow in the order they were parsed.
        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMItemRangeStart")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 5")
                Exit Sub
            End Try
        End Using

        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMItemRangeStart)
                .Parameters.AddWithValue("@ConfigType", "LBWMItemRangeStart")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 6")
                Exit Sub
            End Try
        End Using

        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMItemRangeEnd")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 7")
                Exit Sub
            End Try
        End Using

        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMItemRangeEnd)
                .Parameters.AddWithValue("@ConfigType", "LBWMItemRangeEnd")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 8")
                Exit Sub
            End Try
        End Using

        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMQtyRangeStart")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 9 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 9")
                Exit Sub
            End Try
        End Using

        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMQtyRangeStart)
                .Parameters.AddWithValue("@ConfigType", "LBWMQtyRangeStart")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 10 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 10")
                Exit Sub
            End Try
        End Using

        ReadDel = "Delete from AppConfig WHERE ConfigType = @ConfigType"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigType", "LBWMQtyRangeEnd")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 11 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 11")
                Exit Sub
            End Try
        End Using

        ReadDel = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                .Parameters.AddWithValue("@ConfigValue", LBWMQtyRangeEnd)
                .Parameters.AddWithValue("@ConfigType", "LBWMQtyRangeEnd")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha As Exception
                    DatabaseLogging.LogEvent(excha.ToString.Substring(0, 250), "Error", "WMLB Save 12 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WMLB Save 12")
                Exit Sub
            End Try
        End Using

        ' Commits all six replacements at once, then refreshes the dashboard and closes the form
        ' like the other save paths.
        ReadSTrans.Commit(CommitMode.Immediate)

        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
        MessageBox.Show("Weight Machine (Label Based) Configuration Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        My.Forms.DashboardForm.LoadSettings()
        My.Forms.PrintSettingsForm.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties nine online store tables in one transaction, after a confirmation whose default
    ''' button is No. The deletes run on ReadSCon in the order shown. The first failure rolls back
    ''' the earlier ones, so either every table is emptied or none is. Unlike the save handlers,
    ''' this one writes no log entries and keeps the form open after success.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles ClearWebStoreButton.Click
        Dim deletedresults As DialogResult = MessageBox.Show(String.Format("Are you sure to delete online store data?", ""),
            "User Confirmation",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question,
            MessageBoxDefaultButton.Button2)
        If deletedresults = Windows.Forms.DialogResult.No Then Exit Sub

        ' Opened only after the user confirms, and closed after the commit or on a failure.
        ReadSCon.Open()
        Dim DelSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        Dim DelSsql As String = String.Empty

        ' Each statement has no WHERE clause, so every row of its table is removed.
        DelSsql = "Delete from OnlineOrderParticulars"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        ' Orders are cleared after their particulars, within the same transaction.
        DelSsql = "Delete from OnlineOrders"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        ' The store tables follow, each with its own failure block that rolls back everything
        ' deleted so far.
        DelSsql = "Delete from OnlineStore"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreCoupons"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreItems"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreVisits"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreCategories"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreCollections"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        DelSsql = "Delete from OnlineStoreItemCategories"

        Using sConn As New SqlCeConnection(ConnectionString)
            Using ReadScmd As New SqlCeCommand
                With ReadScmd
                    .Transaction = DelSTrans
                    .Connection = ReadSCon
                    .CommandType = CommandType.Text
                    .CommandText = DelSsql
                End With
                Try
                    ReadScmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        DelSTrans.Rollback()
                    Catch excha As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End Try
                    If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
            End Using
        End Using

        ' Commits all nine deletes together. Until this point, a failure restores every table.
        DelSTrans.Commit(CommitMode.Immediate)

        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()

        ' The form stays open after this message, unlike after the save handlers.
        MessageBox.Show(String.Format("Online Store Deleted Successfully!!", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Saves DELIVERY TERMS TAG as the trimmed text of the box, in one transaction, updating or
    ''' inserting according to isdeliverytermstag. A blank box stores an empty string, which
    ''' loadconfig shows back as empty text.
    ''' </summary>
    Private Sub btnsavetermstag_Click(sender As Object, e As EventArgs) Handles TermsTagSaveButton.Click
        Dim SaveDialogResult As DialogResult
        SaveDialogResult = MessageBox.Show("Are you sure to update terms tag?",
                                           "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button1)

        If SaveDialogResult = DialogResult.No Then
            Exit Sub
        End If

        Dim ReadDel As String = String.Empty

        ReadSCon.Open()

        Dim ReadSTrans As SqlCeTransaction = ReadSCon.BeginTransaction

        If isdeliverytermstag = True Then
            ReadDel = ReadDel & "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            ReadDel = ReadDel & "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using ReadSComm As New SqlCeCommand
            ReadSComm.Transaction = ReadSTrans
            ReadSComm.Connection = ReadSCon
            ReadSComm.CommandType = CommandType.Text
            ReadSComm.CommandText = ReadDel
            With ReadSComm
                ' Trimmed text is stored with no length or content check.
                .Parameters.AddWithValue("@ConfigValue", Trim(DeliveryTermsBox.Text))
                .Parameters.AddWithValue("@ConfigType", "DELIVERY TERMS TAG")
            End With
            Try
                ReadSComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ReadSTrans.Rollback()
                Catch excha4 As Exception
                    DatabaseLogging.LogEvent(excha4.ToString.Substring(0, 250), "Error", "Config Map Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Config Map Save 1")
                Exit Sub
            End Try
        End Using

        ' Commits the single statement, then refreshes the dashboard, focuses PrintSettingsForm
        ' and closes, in the same order as the other save handlers.
        ReadSTrans.Commit(CommitMode.Immediate)

        If ReadSCon.State = ConnectionState.Open Then ReadSCon.Close()
        MessageBox.Show("Terms Tag Configuration Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        My.Forms.DashboardForm.LoadSettings()
        My.Forms.PrintSettingsForm.Focus()
        Me.Close()

    End Sub

End Class
