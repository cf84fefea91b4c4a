' Edits one KitchenMaster row chosen in KitchenMasterForm. On load the printer list is filled from
' the installed printers, then the row for KitchenMasterForm.SelectedKitchenId is read into the
' controls. Saving checks update rights, required fields and that the printer text matches a
' listed printer, asks for confirmation when DashboardForm.ConfirmActions is set, and rejects a
' name held by another non-deleted row. It then updates the row inside a transaction. All queries
' share one connection field that each method opens before its query and closes after, so one
' method must not call another while it is open.
Imports System.Text
Imports System.Data.SqlServerCe
Imports System.Management

Public Class KitchenEditForm
    Dim constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form instance, not wrapped in Using. Its open or closed state carries
    ''' over between methods, which is why each method closes it before returning on its normal
    ''' paths.
    ''' </summary>
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Holds the kitchen name as loaded, not the id. The success message uses it, so loading "Main"
    ''' and saving it as "Grill" reports "Kitchen 'Main' Updated Successfully".
    ''' </summary>
    Dim CustomerId As String
    Dim Query As StringBuilder = New StringBuilder
    Dim runquery1 As StringBuilder = New StringBuilder

    Private Sub frmeditrestrokitchen_load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Printers are loaded before the row so the list is ready. A stored printer that is no
        ' longer installed still shows as text, but save then rejects it as an invalid printer.
        LoadPrinter()
        ' KitchenMasterForm must set SelectedKitchenId before showing this form. If it is empty, the
        ' dialog closes without loading anything.
        If KitchenMasterForm.SelectedKitchenId <> String.Empty Then
            LoadCustomerdetail(KitchenMasterForm.SelectedKitchenId)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub LoadPrinter()
        Try

            For Each printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                KotPrinterComboBox.Items.Add(printer)
            Next

        Catch ex As Exception
            MessageBox.Show("Oops!! Unable to load printers data." & Environment.NewLine & Environment.NewLine & "Possible Reasons:" & Environment.NewLine &
                            "1. There is no installed printer found." & Environment.NewLine &
                            "2. Windows Management Service got corrupted.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub LoadCustomerdetail(cstid As String)
        Dim runquery As String
        con.Open()
        runquery = "Select * from KitchenMaster where Id = @Id"
        Dim cmd As New SqlCeCommand(runquery, con)
        cmd.Parameters.AddWithValue("@Id", cstid)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        ' Only the first matching row is used. Each column is copied only when not null, so a null
        ' column leaves the control as it was.
        If reader.Read Then
            If reader("KitchenName") IsNot DBNull.Value Then
                KitchenNameTextBox.Text = reader("KitchenName").ToString()
                CustomerId = reader("KitchenName").ToString()
            End If
            If reader("KoTPrinter") IsNot DBNull.Value Then
                KotPrinterComboBox.Text = reader("KoTPrinter").ToString()
            End If
            If reader("KoTPrintSize") IsNot DBNull.Value Then
                KotPrintSizeComboBox.SelectedItem = reader("KoTPrintSize").ToString()
            End If
            If reader("PrintParam") IsNot DBNull.Value Then
                PrintParamComboBox.SelectedItem = reader("PrintParam").ToString()
            End If
        End If
        reader.Close()
        con.Close()


        KitchenNameTextBox.Focus()

    End Sub

    Private Sub txtkitchenname_leave(sender As Object, e As EventArgs) Handles KitchenNameTextBox.Leave
        ' Normalises the name when focus leaves the box. Save repeats this because Ctrl+S can save
        ' without the box ever losing focus.
        KitchenNameTextBox.Text = AppUtilities.ToTitleCase(Trim(KitchenNameTextBox.Text))
    End Sub

    Private Sub KeyIsDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' Escape hands focus back to the master list before closing. Ctrl+S goes through the
            ' button so the same rights and validation checks run.
            KitchenMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The rights check comes first, so a user without update rights never sees field
        ' validation.
        If Not UserRights.IsAllowed("kitchen_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Both error icons are set independently so every missing field is flagged at once. When
        ' both are empty, focus ends on the name box because that check runs last.
        If Trim(KitchenNameTextBox.Text) = "" OrElse Trim(KotPrinterComboBox.Text) = "" Then
            If Trim(KotPrinterComboBox.Text) = "" Then
                PrinterErrorIcon.Visible = True
                KotPrinterComboBox.Focus()
            Else
                PrinterErrorIcon.Visible = False
            End If

            If Trim(KitchenNameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
                KitchenNameTextBox.Focus()
            Else
                NameErrorIcon.Visible = False
            End If

            ' When ConfirmActions is off no message is shown, but nothing is saved either, since
            ' the save path lives only in the Else branch.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            PrinterErrorIcon.Visible = False
            NameErrorIcon.Visible = False

            ' FindStringExact returns -1 unless the typed text equals a listed printer name
            ' (ignoring case). This keeps free-typed names out of KoTPrinter.
            If KotPrinterComboBox.FindStringExact(KotPrinterComboBox.Text) < 0 Then
                PrinterErrorIcon.Visible = True
                MessageBox.Show("Invalid KoT Printer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                KotPrinterComboBox.Focus()
                Exit Sub
            End If

            PrinterErrorIcon.Visible = False

            ' The title-cased name is written back to the box first, so the saved value and the
            ' visible value match.
            KitchenNameTextBox.Text = AppUtilities.ToTitleCase(Trim(KitchenNameTextBox.Text))
            Dim kitchen_name As String = Trim(KitchenNameTextBox.Text)
            Dim kot_printer As String = Trim(KotPrinterComboBox.Text)
            Dim kot_print_size As String = CType(KotPrintSizeComboBox.SelectedItem, String)
            Dim kot_print_param As String = CType(PrintParamComboBox.SelectedItem, String)

            If DashboardForm.ConfirmActions Then
                Dim qus = MessageBox.Show(String.Format("Are you sure to save kitchen '{0}' ?", kitchen_name), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If qus = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            ' Runs after the confirmation prompt. Because the current row is excluded, keeping the
            ' same name passes.
            If KitchenNameExists(kitchen_name) Then
                MessageBox.Show("Kitchen name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                KitchenNameTextBox.Focus()
                Exit Sub
            End If

            Dim Runquery As String = String.Empty
            ' UpdatedBy is filled from the @CreatedBy parameter, which carries
            ' Defaults.CompanyName, and UpdatedOn comes from @CreatedOn.
            Runquery += "Update KitchenMaster set KitchenName = @KitchenName, KoTPrinter = @KoTPrinter, KoTPrintSize = @KoTPrintSize, PrintParam = @PrintParam, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

            con.Open()
            Dim transaction As SqlCeTransaction = con.BeginTransaction()

            Using command As SqlCeCommand = New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = con
                command.CommandType = CommandType.Text
                command.CommandText = Runquery
                With command
                    .Parameters.AddWithValue("@KitchenName", kitchen_name)
                    .Parameters.AddWithValue("@KoTPrinter", kot_printer)
                    .Parameters.AddWithValue("@KoTPrintSize", kot_print_size)
                    .Parameters.AddWithValue("@PrintParam", kot_print_param)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' The DateTime type is set explicitly, and the value is the local time of the
                    ' save.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", KitchenMasterForm.SelectedKitchenId)
                End With
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' If the rollback itself throws, the connection is closed and the rollback
                        ' error is logged in place of the original one.
                        transaction.Rollback()
                    Catch exRollback As Exception
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Kitchen Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Kitchen Edit Save")
                    Exit Sub
                End Try
            End Using

            ' CommitMode.Immediate flushes the change to the database file before Commit returns.
            transaction.Commit(CommitMode.Immediate)

            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            MessageBox.Show(String.Format("Kitchen '{0}' Updated Successfully!!", CustomerId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(String.Format("Kitchen name '{0}' updated successfully", CustomerId), "User", "Kitchen Edit Save")
            ' The grid is refreshed before SelectedKitchenId is cleared, so the next edit needs a
            ' fresh selection in the master form.
            KitchenMasterForm.RefreshGrid()
            KitchenMasterForm.Focus()
            KitchenMasterForm.SelectedKitchenId = String.Empty
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Returns True when another non-deleted row already uses checkTxt as its KitchenName.
    ''' </summary>
    Function KitchenNameExists(ByVal checkTxt As String) As Boolean
        con.Open()

        Dim cmdText As String = "Select KitchenName from KitchenMaster where KitchenName = @Name and Not Id = @Id and Deleted = 0"
        Dim objcmd As New SqlCeCommand(cmdText, con)
        objcmd.Parameters.AddWithValue("Name", checkTxt)
        objcmd.Parameters.AddWithValue("Id", KitchenMasterForm.SelectedKitchenId)

        Dim objReader As SqlCeDataReader = objcmd.ExecuteReader()

        ' Only whether a row exists matters. Reader and connection are closed on both branches
        ' before returning.
        If objReader.Read() Then
            objReader.Close()
            con.Close()
            Return True
        Else
            objReader.Close()
            con.Close()
            Return False
        End If

    End Function

End Class
