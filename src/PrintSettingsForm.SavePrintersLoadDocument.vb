' Saves the four default printer choices to the AppConfig table, and loads and toggles a set of
' document-printing options for the form. SavePrinterSettings reads the four combo boxes and
' writes one AppConfig row per ConfigType inside a single transaction. For each row it chooses
' UPDATE or INSERT from a flag recording whether that row already exists. LoadDocumentSettings
' reads one flag from AppSettings and nine YES/NO rows from AppConfig into form fields, then
' RefreshCheckboxImages paints the image buttons from those fields. Each Click handler flips one
' field, repaints its button and sets _hasPendingTaskSix, while the combo TextChanged handlers set
' _hasPendingTaskFour. The shared _connection is opened and closed inside each method, so it must
' be closed when either method starts, because opening an already open connection throws.
Imports System.Data.SqlServerCe

Partial Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    Dim _printersChanged As Boolean

    ''' <summary>
    ''' Returns False only when one of the four writes fails and the transaction is rolled back. An
    ''' unloaded form or a No answer returns True with nothing written.
    ''' </summary>
    Public Function SavePrinterSettings() As Boolean

        Dim query As String
        ' Each printer name starts empty, and an empty value is later written as DBNull. A blank
        ' or whitespace-only combo box therefore stores NULL rather than an empty string. Example:
        ' "  Office 1  " is trimmed to "Office 1", while "   " trims to "" and stays empty.
        Dim printer_1 As String = String.Empty
        Dim printer_2 As String = String.Empty
        Dim printer_3 As String = String.Empty
        Dim printer_4 As String = String.Empty


        ' Skips the save entirely until _isLoaded is set, so empty combo values are not written as
        ' NULL over the stored printers before the form has filled its controls.
        If _isLoaded = False Then
            Return True
        End If

        ' Answering No returns before the connection is opened, so the stored printers stay
        ' exactly as they were.
        If MessageBox.Show("Are you sure to update default printers?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return True
        End If

        ' Trim is applied once for the test and again for the stored value, so only the trimmed
        ' text ever reaches the database.
        If Trim(PrinterA4ComboBox.Text) <> "" Then
            printer_1 = Trim(PrinterA4ComboBox.Text)
        End If

        If Trim(PrinterPositionComboBox.Text) <> "" Then
            printer_2 = Trim(PrinterPositionComboBox.Text)
        End If

        If Trim(BarcodeA4ComboBox.Text) <> "" Then
            printer_3 = Trim(BarcodeA4ComboBox.Text)
        End If

        If Trim(BarcodeZplComboBox.Text) <> "" Then
            printer_4 = Trim(BarcodeZplComboBox.Text)
        End If

        query = String.Empty

        ' Opened before BeginTransaction, which needs an open connection. Every exit path below
        ' closes it again.
        _connection.Open()

        ' One transaction covers all four writes. A failure on any of them rolls back the earlier
        ' ones, so the table never holds a partial set of the new printers.
        Dim cnt = _connection.BeginTransaction

        ' _a4RowExists picks UPDATE when the PRINTER A4 row already exists and INSERT otherwise.
        ' Both statements take the same two parameters, so the rest of the block is identical for
        ' either.
        If _a4RowExists = True Then
            query += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            query += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If


        Using cmd As New SqlCeCommand
            With cmd
                ' Setting Transaction enlists the command in cnt, so its write commits or rolls
                ' back together with the other three.
                .Transaction = cnt
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                ' String.Empty maps to DBNull.Value, which is how clearing a combo box clears the
                ' stored printer.
                If printer_1 = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", printer_1)
                End If
                ' ConfigType is the key the UPDATE filters on and the INSERT stores, so it must
                ' match the ConfigType text used wherever this row is read.
                .Parameters.AddWithValue("@ConfigType", "PRINTER A4")
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The connection is closed and the original error is logged whether or not this
                ' rollback succeeds. If the rollback fails, the rollback error is logged as well.
                Try
                    cnt.Rollback()
                Catch ex_r As Exception
                    ' Only the first 250 characters of each exception text are passed to the log.
                    DatabaseLogging.LogEvent(ex_r.ToString.Substring(0, 250), "Error", "Printer Save 1 RB")
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    ' On this path both errors are logged: first the rollback error under "Printer
                    ' Save 1 RB", then the write error under "Printer Save 1".
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                ' On this path the rollback has succeeded before the connection is closed.
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 1")
                Return False
            End Try
        End Using

        query = String.Empty

        ' _hasPosPrinter plays the exists role for the PRINTER POS row, whose value comes from
        ' PrinterPositionComboBox.
        If _hasPosPrinter = True Then
            query = "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            query = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If


        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cnt
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                If printer_2 = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", printer_2)
                End If
                .Parameters.AddWithValue("@ConfigType", "PRINTER POS")
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Same failure handling as the first write, tagged "Printer Save 2". The log tag
                ' shows which of the four writes failed.
                Try
                    cnt.Rollback()
                Catch ex_r As Exception
                    DatabaseLogging.LogEvent(ex_r.ToString.Substring(0, 250), "Error", "Printer Save 2 RB")
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 2")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 2")
                Return False
            End Try
        End Using

        query = String.Empty

        ' _barcodeRowExists decides UPDATE or INSERT for the PRINTER BARCODE row, filled from
        ' BarcodeA4ComboBox.
        If _barcodeRowExists = True Then
            query = "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            query = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cnt
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                If printer_3 = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", printer_3)
                End If
                .Parameters.AddWithValue("@ConfigType", "PRINTER BARCODE")
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cnt.Rollback()
                Catch ex_r As Exception
                    DatabaseLogging.LogEvent(ex_r.ToString.Substring(0, 250), "Error", "Printer Save 3 RB")
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 3")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 3")
                Return False
            End Try
        End Using

        query = String.Empty

        ' _hasZplPrinter decides UPDATE or INSERT for the PRINTER ZPL row. This is the last write
        ' before the commit.
        If _hasZplPrinter = True Then
            query = "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            query = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cnt
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                If printer_4 = String.Empty Then
                    .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ConfigValue", printer_4)
                End If
                .Parameters.AddWithValue("@ConfigType", "PRINTER ZPL")
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    cnt.Rollback()
                Catch ex_r As Exception
                    DatabaseLogging.LogEvent(ex_r.ToString.Substring(0, 250), "Error", "Printer Save 4 RB")
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 4")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printer Save 4")
                Return False
            End Try
        End Using

        ' Reached only after all four ExecuteNonQuery calls have succeeded. CommitMode.Immediate
        ' flushes the changes to the database file at commit time.
        cnt.Commit(CommitMode.Immediate)

        ' The State check turns the close into a no-op if the connection is already closed.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ' All four rows now exist, so the flags flip to True and the next save issues UPDATEs
        ' instead of inserting a second row for each ConfigType. Example: a first save with
        ' _hasZplPrinter False inserts PRINTER ZPL, and a second save on the same form updates
        ' that row.
        _a4RowExists = True
        _hasPosPrinter = True
        _barcodeRowExists = True
        _hasZplPrinter = True

        MessageBox.Show("Default Printer Settings Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Success is logged under the category User, unlike the Error entries written on the
        ' failure paths.
        DatabaseLogging.LogEvent(String.Format("Printer level settings saved successfully", String.Empty), "User", "Printer Settings Save")

        ' Runs LoadSettings on the default DashboardForm instance only after the commit, so
        ' whatever it reads there sees the committed rows.
        My.Forms.DashboardForm.LoadSettings()
        Return True

    End Function

    ''' <summary>
    ''' TextChanged fires for typing, for list selection and for programmatic Text assignment alike,
    ''' so filling the combo boxes in code also sets _hasPendingTaskFour.
    ''' </summary>
    Private Sub PrinterA4ComboBox_TextChanged(sender As Object, e As EventArgs) Handles PrinterA4ComboBox.TextChanged
        _hasPendingTaskFour = True
    End Sub

    Private Sub PrinterPositionComboBox_TextChanged(sender As Object, e As EventArgs) Handles PrinterPositionComboBox.TextChanged
        _hasPendingTaskFour = True
    End Sub

    Private Sub BarcodeA4ComboBox_TextChanged(sender As Object, e As EventArgs) Handles BarcodeA4ComboBox.TextChanged
        _hasPendingTaskFour = True
    End Sub

    ''' <summary>
    ''' Like the three handlers above, this one only marks a pending change; the printer rows are
    ''' written only by SavePrinterSettings.
    ''' </summary>
    Private Sub BarcodeZplComboBox_TextChanged(sender As Object, e As EventArgs) Handles BarcodeZplComboBox.TextChanged
        _hasPendingTaskFour = True
    End Sub

    'Load Form Properties
    Private Sub LoadDocumentSettings()

        ' The connection stays open across all ten reads and is closed once, after the last
        ' reader.
        _connection.Open()

        Dim dt As String

        dt = "Select ClientDueOnInvoice from AppSettings"

        ' Only the first AppSettings row is read. When there is no row, _clientDueOnInvoice is set
        ' to True. A row holding NULL leaves the field at whatever value it already had, because
        ' neither branch assigns it.
        Dim a_due = New SqlCeCommand(dt, _connection).ExecuteReader

        If a_due.Read Then

            If a_due("ClientDueOnInvoice") IsNot DBNull.Value Then
                If CBool(a_due("ClientDueOnInvoice")) = True Then
                    _clientDueOnInvoice = True
                Else
                    _clientDueOnInvoice = False
                End If
            End If

        Else
            _clientDueOnInvoice = True
        End If
        a_due.Close()
        ' Each ConfigType below follows one pattern: a found row sets its exists flag, the value
        ' is True only for the exact text YES, and a missing row or a NULL value falls back to a
        ' per-setting default. For SHOW AMOUNT PAID that default is True, so "NO" gives False
        ' while NULL or no row gives True.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'SHOW AMOUNT PAID'"

        Dim a_paid = New SqlCeCommand(dt, _connection).ExecuteReader

        If a_paid.Read Then

            ' Records whether the row is present, separately from its value, in the same way that
            ' the printer flags let SavePrinterSettings choose between UPDATE and INSERT.
            _amountPaidConfigExists = True

            If a_paid("ConfigValue") IsNot DBNull.Value Then
                If a_paid("ConfigValue").ToString = "YES" Then
                    _showAmountPaid = True
                Else
                    _showAmountPaid = False
                End If
            Else
                _showAmountPaid = True
            End If

        Else
            _amountPaidConfigExists = False
            _showAmountPaid = True
        End If
        a_paid.Close()


        ' ENABLE MRP DISCOUNT defaults to False for both a NULL value and a missing row.
        ' _isOption86 records only whether the row exists.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE MRP DISCOUNT'"

        Dim m_dis = New SqlCeCommand(dt, _connection).ExecuteReader

        If m_dis.Read Then

            _isOption86 = True

            If m_dis("ConfigValue") IsNot DBNull.Value Then
                If m_dis("ConfigValue").ToString = "YES" Then
                    _enableMrpDiscount = True
                Else
                    _enableMrpDiscount = False
                End If
            Else
                _enableMrpDiscount = False
            End If

        Else
            _isOption86 = False
            _enableMrpDiscount = False

        End If

        m_dis.Close()


        ' SHOW SOLD BY STAFF also defaults to False, and _isOption88 is its exists flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'SHOW SOLD BY STAFF'"

        Dim p_d = New SqlCeCommand(dt, _connection).ExecuteReader

        If p_d.Read Then

            _isOption88 = True

            If p_d("ConfigValue") IsNot DBNull.Value Then
                If p_d("ConfigValue").ToString = "YES" Then
                    _showSoldByStaff = True
                Else
                    _showSoldByStaff = False
                End If
            Else
                _showSoldByStaff = False
            End If


        Else
            _isOption88 = False
            _showSoldByStaff = False
        End If

        p_d.Close()

        ' SHOW MRP COLUMN defaults to False for both NULL and a missing row.
        ' _mrpColumnConfigExists is its exists flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'SHOW MRP COLUMN'"

        Dim p_m = New SqlCeCommand(dt, _connection).ExecuteReader

        If p_m.Read Then

            _mrpColumnConfigExists = True

            If p_m("ConfigValue") IsNot DBNull.Value Then
                If p_m("ConfigValue").ToString = "YES" Then
                    _showMrpColumn = True
                Else
                    _showMrpColumn = False
                End If
            Else
                _showMrpColumn = False
            End If


        Else
            _mrpColumnConfigExists = False
            _showMrpColumn = False

        End If

        p_m.Close()

        ' SHOW DOC PRINT TYPE defaults to True, so only a stored value other than YES turns it
        ' off. Example: "NO" gives False, while NULL gives True.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'SHOW DOC PRINT TYPE'"

        Dim p_dpq = New SqlCeCommand(dt, _connection).ExecuteReader

        If p_dpq.Read Then

            _docPrintTypeConfigExists = True

            If p_dpq("ConfigValue") IsNot DBNull.Value Then
                If p_dpq("ConfigValue").ToString = "YES" Then
                    _showDocPrintType = True
                Else
                    _showDocPrintType = False
                End If
            Else
                _showDocPrintType = True
            End If


        Else
            _docPrintTypeConfigExists = False
            _showDocPrintType = True

        End If

        p_dpq.Close()

        ' PRINT DESCRIPTION defaults to True for both NULL and a missing row, and _isOption94 is
        ' its exists flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'PRINT DESCRIPTION'"

        Dim p_dp = New SqlCeCommand(dt, _connection).ExecuteReader

        If p_dp.Read Then

            _isOption94 = True

            If p_dp("ConfigValue") IsNot DBNull.Value Then
                If p_dp("ConfigValue").ToString = "YES" Then
                    _printDescription = True
                Else
                    _printDescription = False
                End If
            Else
                _printDescription = True
            End If


        Else
            _isOption94 = False
            _printDescription = True

        End If

        p_dp.Close()

        ' PRINT MOBILE NUMBER defaults to True, with _mobileNumberConfigExists as its exists flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'PRINT MOBILE NUMBER'"

        Dim p_mo = New SqlCeCommand(dt, _connection).ExecuteReader

        If p_mo.Read Then

            _mobileNumberConfigExists = True

            If p_mo("ConfigValue") IsNot DBNull.Value Then
                If p_mo("ConfigValue").ToString = "YES" Then
                    _printMobileNumber = True
                Else
                    _printMobileNumber = False
                End If
            Else
                _printMobileNumber = True
            End If


        Else
            _mobileNumberConfigExists = False
            _printMobileNumber = True

        End If

        p_mo.Close()

        ' SHOW DELIVERY PRICE defaults to True, with _deliveryPriceConfigExists as its exists
        ' flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'SHOW DELIVERY PRICE'"

        Dim d_dp = New SqlCeCommand(dt, _connection).ExecuteReader

        If d_dp.Read Then

            _deliveryPriceConfigExists = True

            If d_dp("ConfigValue") IsNot DBNull.Value Then
                If d_dp("ConfigValue").ToString = "YES" Then
                    _showDeliveryPrice = True
                Else
                    _showDeliveryPrice = False
                End If
            Else
                _showDeliveryPrice = True
            End If


        Else
            _deliveryPriceConfigExists = False
            _showDeliveryPrice = True
        End If

        d_dp.Close()


        ' PRINT DUE DATE defaults to False, with _dueDateRowExists as its exists flag.
        dt = "Select ConfigValue from AppConfig where ConfigType = 'PRINT DUE DATE'"

        Dim d_ddp = New SqlCeCommand(dt, _connection).ExecuteReader

        If d_ddp.Read Then

            _dueDateRowExists = True

            If d_ddp("ConfigValue") IsNot DBNull.Value Then
                If d_ddp("ConfigValue").ToString = "YES" Then
                    _printDueDate = True
                Else
                    _printDueDate = False
                End If
            Else
                _printDueDate = False
            End If


        Else
            _dueDateRowExists = False
            _printDueDate = False
        End If

        d_ddp.Close()

        _connection.Close()

        ' _hasPendingTaskSix is cleared last, once the fields and the buttons both match the
        ' database, so toggles made before this reload stop counting as pending.
        RefreshCheckboxImages()
        _hasPendingTaskSix = False

    End Sub

    ''' <summary>
    ''' Sets each of the ten image buttons to the checked or unchecked icon according to its field.
    ''' It only assigns BackgroundImage and raises no Click, so it leaves _hasPendingTaskSix
    ''' untouched.
    ''' </summary>
    Private Sub RefreshCheckboxImages()

        If _clientDueOnInvoice = True Then
            ClientBalanceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ClientBalanceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _showAmountPaid = True Then
            PrintingDocAmtPaidButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintingDocAmtPaidButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _enableMrpDiscount = True Then
            MrpDiscountButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            MrpDiscountButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _showSoldByStaff = True Then
            PrintingDocStaffNameButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintingDocStaffNameButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _showMrpColumn = True Then
            MrpColumnButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            MrpColumnButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _showDocPrintType = True Then
            PrintTypeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintTypeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _printDescription = True Then
            PrintDescButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintDescButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _printMobileNumber = True Then
            PrintingDocMobileButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintingDocMobileButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _showDeliveryPrice = True Then
            PrintingDocDelSalePriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PrintingDocDelSalePriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _printDueDate = True Then
            _chkprintingdocprintduedate.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            _chkprintingdocprintduedate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If


    End Sub


    ''' <summary>
    ''' Each Click handler toggles one field and sets the matching icon itself instead of calling
    ''' RefreshCheckboxImages, so the field and the icon change together. Nothing is written to the
    ''' database here.
    ''' </summary>
    Private Sub PrintingDocMobileButton_Click(sender As Object, e As EventArgs) Handles PrintingDocMobileButton.Click

        Select Case _printMobileNumber
            Case True
                _printMobileNumber = False
                PrintingDocMobileButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printMobileNumber = True
                PrintingDocMobileButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        ' Every toggle handler sets this after flipping its flag. LoadDocumentSettings is where it is
        ' cleared.
        _hasPendingTaskSix = True

    End Sub


    ''' <summary>
    ''' ClientDueOnInvoice is the one toggle whose value was loaded from AppSettings rather than
    ''' AppConfig.
    ''' </summary>
    Private Sub ClientBalanceButton_Click(sender As Object, e As EventArgs) Handles ClientBalanceButton.Click

        Select Case _clientDueOnInvoice
            Case True
                _clientDueOnInvoice = False
                ClientBalanceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _clientDueOnInvoice = True
                ClientBalanceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    Private Sub PrintingDocAmtPaidButton_Click(sender As Object, e As EventArgs) Handles PrintingDocAmtPaidButton.Click

        Select Case _showAmountPaid
            Case True
                _showAmountPaid = False
                PrintingDocAmtPaidButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _showAmountPaid = True
                PrintingDocAmtPaidButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True


    End Sub

    ''' <summary>
    ''' This toggle flips _enableMrpDiscount, the value LoadDocumentSettings reads from the ENABLE
    ''' MRP DISCOUNT row.
    ''' </summary>
    Private Sub MrpDiscountButton_Click(sender As Object, e As EventArgs) Handles MrpDiscountButton.Click


        Select Case _enableMrpDiscount
            Case True
                _enableMrpDiscount = False
                MrpDiscountButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _enableMrpDiscount = True
                MrpDiscountButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True


    End Sub

    Private Sub PrintingDocStaffNameButton_Click(sender As Object, e As EventArgs) Handles PrintingDocStaffNameButton.Click


        Select Case _showSoldByStaff
            Case True
                _showSoldByStaff = False
                PrintingDocStaffNameButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _showSoldByStaff = True
                PrintingDocStaffNameButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    Private Sub MrpColumnButton_Click(sender As Object, e As EventArgs) Handles MrpColumnButton.Click

        Select Case _showMrpColumn
            Case True
                _showMrpColumn = False
                MrpColumnButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _showMrpColumn = True
                MrpColumnButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    ''' <summary>
    ''' This toggle flips _showDocPrintType, which loads as True when its row is missing.
    ''' </summary>
    Private Sub PrintTypeButton_Click(sender As Object, e As EventArgs) Handles PrintTypeButton.Click

        Select Case _showDocPrintType
            Case True
                _showDocPrintType = False
                PrintTypeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _showDocPrintType = True
                PrintTypeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    Private Sub PrintDescButton_Click(sender As Object, e As EventArgs) Handles PrintDescButton.Click


        Select Case _printDescription
            Case True
                _printDescription = False
                PrintDescButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printDescription = True
                PrintDescButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    Private Sub PrintingDocDelSalePriceButton_Click(sender As Object, e As EventArgs) Handles PrintingDocDelSalePriceButton.Click

        Select Case _showDeliveryPrice
            Case True
                _showDeliveryPrice = False
                PrintingDocDelSalePriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _showDeliveryPrice = True
                PrintingDocDelSalePriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub

    ''' <summary>
    ''' The due-date button is the _chkprintingdocprintduedate control. It is named differently from
    ''' the other buttons but is toggled the same way.
    ''' </summary>
    Private Sub ChkPrintingDocPrintDueDate_Click(sender As Object, e As EventArgs) Handles _chkprintingdocprintduedate.Click

        Select Case _printDueDate
            Case True
                _printDueDate = False
                _chkprintingdocprintduedate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _printDueDate = True
                _chkprintingdocprintduedate.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select


        _hasPendingTaskSix = True

    End Sub


End Class
