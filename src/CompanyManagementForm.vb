' Lists the active companies in a grid and lets an administrator create, delete, repair, back up,
' restore or edit them, after a password check against UserMaster. Loading runs on LoadWorker:
' ReloadCompanies starts it, DoWork fills dttbl off the UI thread, and RunWorkerCompleted binds
' that table to CompanyGrid. Creating a company reads and increments the sequence in AppSettings,
' inserts a MultiCompanies row and copies a sample database file to DATA\<CompanyId>.db, all
' before one transaction commits. The menu handlers copy the clicked row's Id, code and name into
' the Friend _selected fields before acting or opening another form. Deleting a company flags its
' row as deleted and removes its database file.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO

Public Class CompanyManagementForm

    ''' <summary>
    ''' Connection string used both by the shared mycn and by the methods that open their own
    ''' connections (the loader and DeleteCompany).
    ''' </summary>
    Dim cnstr As String = BillingData.GetRemoteSetting()
    ''' <summary>
    ''' Shared connection that CreateCompanyButton_Click, CompanyNameExists and
    ''' SecureAccessButton_Click each open and close themselves, so none of them may be called while
    ''' another holds it open; that is why the duplicate check runs before the create path opens it.
    ''' </summary>
    Dim mycn As New SqlCeConnection(cnstr)
    ''' <summary>
    ''' Replaced by DoWork on each load and read only in RunWorkerCompleted, after the worker has
    ''' finished.
    ''' </summary>
    Dim dttbl As New DataTable

    ''' <summary>
    ''' Set from the selected grid row just before a delete, repair, restore or backup; Friend, so
    ''' other code in the assembly can read them.
    ''' </summary>
    Friend _selectedRowKey As String = String.Empty
    Friend _selectedCompanyCode As String = String.Empty
    Friend _selectedCompanyName As String = String.Empty

    ''' <summary>
    ''' When True at load completion, the form closes instead of binding the grid, and the flag is
    ''' reset.
    ''' </summary>
    Dim AttemptCreate As Boolean = False
    Private Sub CompanyManagementForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form takes the icon of the running executable.
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Data
        ReloadCompanies()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls; the adapter's Fill opens and closes the
    ''' block's own connection.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        ' Load Company List

        Using mycn = New SqlCeConnection(cnstr)
            ' Soft-deleted rows are left out, and the column order fixes the grid indices used
            ' elsewhere: after column 0, which holds the serial number, come name (1), code (2)
            ' and Id (3).
            Using mycmd = New SqlCeCommand("SELECT CompanyName, CompanyId, Id from MultiCompanies WHERE Deleted = 0 Order By Id ASC", mycn)
                Using myMcda = New SqlCeDataAdapter(mycmd)
                    dttbl = New DataTable

                    myMcda.Fill(dttbl)

                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so the grid and images can be changed here.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' Quit if requested
        If AttemptCreate = True Then
            Me.Close()
            AttemptCreate = False
            Exit Sub
        End If

        ' Completed 
        LoadingImage.Visible = False
        ' With no rows the grid is hidden and the no-records image is shown instead.
        If dttbl.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            CompanyGrid.Visible = False

        Else
            NoRecordsImage.Visible = False
            CompanyGrid.Visible = True

        End If

        ' Set Grid Content
        CompanyGrid.RowTemplate.Height = 35
        ' Binding builds the name, code and Id columns from the table; ClearSelection leaves no
        ' row highlighted after a reload.
        CompanyGrid.DataSource = dttbl
        CompanyGrid.ClearSelection()

        ' The code and Id stay in the grid, hidden, because the menu handlers read them from
        ' Cells(2) and Cells(3).
        CompanyGrid.Columns(2).Visible = False
        CompanyGrid.Columns(3).Visible = False

    End Sub

    ''' <summary>
    ''' Entry point for every load, called from Load, after a company is created and after one is
    ''' deleted. The IsBusy check matters because RunWorkerAsync throws when the worker is already
    ''' running; in that case the user gets a message and nothing is reloaded.
    ''' </summary>
    Friend Sub ReloadCompanies()

        ' Show Loading
        If LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            CompanyGrid.Visible = False

            ' Call Load Tool
            LoadWorker.RunWorkerAsync()

        Else

            ' Window Loading
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Writes the one-based row number into column 0 on each paint, only when it differs, so row
    ''' index 0 shows 1 and index 4 shows 5, even after re-sorting.
    ''' </summary>
    Private Sub CompanyGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles CompanyGrid.RowPrePaint
        ' Serial Numbers
        If e.RowIndex >= 0 AndAlso Not Equals(CompanyGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then CompanyGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ' Operations 
    Private Sub CompanyGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CompanyGrid.CellClick
        ' Header clicks come with RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then

            ' Items 
            Dim xpos As Integer = MousePosition.X - Me.Location.X - 5
            ' The screen mouse position is turned into coordinates relative to the form's
            ' location, with fixed offsets, so the context menu opens near the cursor.
            Dim ypos As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pointermenu As New Point(xpos, ypos)
            GridContextMenu.Show(Me, pointermenu)

            ' Remembers the database Id of the clicked row from hidden column 3.
            _selectedRowKey = CompanyGrid.Rows(e.RowIndex).Cells(3).Value.ToString

        End If
    End Sub

    ' Options
    Private Sub EditCompanyItem_Click(sender As Object, e As EventArgs) Handles EditCompanyItem.Click

        ' Popup
        If EditCompanyForm.Visible = False Then
            ' Opened with this form as owner and only when not already visible, so repeated clicks
            ' give no second copy.
            EditCompanyForm.Show(Me)
        End If

    End Sub

    Private Sub CompanyNameBox_Leave(sender As Object, e As EventArgs) Handles CompanyNameBox.Leave
        ' Normalises the name on leaving the box, the same way the create path does before
        ' validating.
        CompanyNameBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))
    End Sub

    ''' <summary>
    ''' Create flow: format, validate and confirm, check for duplicates, then one transaction that
    ''' reads and bumps the sequence, inserts the row and copies the database file; any failure
    ''' rolls back and closes mycn.
    ''' </summary>
    Private Sub CreateCompanyButton_Click(sender As Object, e As EventArgs) Handles CreateCompanyButton.Click

        ' Format
        CompanyNameBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))

        ' Because the text was title-cased above, the duplicate check below compares names in the
        ' same formatted form.
        Dim companyname As String = Trim(CompanyNameBox.Text)

        ' Validation
        If companyname = "" Then
            MessageBox.Show("Company name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CompanyNameBox.Focus()
            Exit Sub
        End If

        ' Confirm
        If MessageBox.Show(String.Format("Are you sure to add new company '{0}'?", companyname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            ' Answering No leaves the typed name in place.
            Exit Sub
        End If

        ' Duplicate
        Dim nameExists As Boolean = CompanyNameExists(companyname)
        ' This check opens and closes mycn itself, so it has to finish before mycn is opened for
        ' the transaction.
        If nameExists = True Then
            ' Pass
            MessageBox.Show("Company name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CompanyNameBox.Focus()
            Exit Sub
        End If

        Dim CompanyId As String = String.Empty
        Dim CompanySequence As Integer

        ' Non-Dup
        mycn.Open()

        ' BEGIN TRANSACTION-1
        Dim Transaction As SqlCeTransaction
        ' Every command below joins this transaction, which is committed only after the database
        ' file copy succeeds.
        Transaction = mycn.BeginTransaction

        Dim CommandText As String = String.Empty

        ' Get Company Sequence Number
        Using mycmd As New SqlCeCommand
            mycmd.Transaction = Transaction
            mycmd.Connection = mycn
            mycmd.CommandType = CommandType.Text
            mycmd.CommandText = "Select CompanySeq from AppSettings"
            Using myr = mycmd.ExecuteReader()
                If myr.Read Then
                    ' A missing row or a NULL sequence aborts the create. Example: CompanySeq 7
                    ' gives CompanyId "COMP" plus ExpandTemplate's output for "7", and 8 is stored
                    ' back through Val(...) + 1.
                    If myr("CompanySeq") IsNot DBNull.Value Then

                        ' Company Code
                        CompanyId = "COMP" + TemplateFormatter.ExpandTemplate(myr("CompanySeq").ToString, "SEQ", False, Now)

                        ' New Sequence
                        CompanySequence = Val(myr("CompanySeq")) + 1
                    Else
                        ' The reader is closed before the rollback, and the connection after it.
                        myr.Close()
                        Transaction.Rollback()

                        ' Close Connection
                        mycn.Close()

                        ' Error
                        MessageBox.Show("Incorrect Multi-Company Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub

                    End If
                Else
                    myr.Close()
                    Transaction.Rollback()

                    ' Close Connection
                    mycn.Close()

                    ' Error
                    MessageBox.Show("Incorrect Multi-Company Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                End If
            End Using
        End Using

        ' Update New Sequence
        CommandText = String.Empty
        ' Storing the incremented value means the next company gets the next code even if this one
        ' is later deleted.
        CommandText = "UPDATE AppSettings SET CompanySeq = @Seq"
        Using mycmd As New SqlCeCommand
            mycmd.Transaction = Transaction
            mycmd.Connection = mycn
            mycmd.CommandType = CommandType.Text
            mycmd.CommandText = CommandText
            ' The new sequence is sent as text.
            mycmd.Parameters.AddWithValue("@Seq", CompanySequence.ToString)

            ' Execute
            Try
                mycmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the rollback itself fails, that failure is logged and the method ends without
                ' the generic close-and-log step below.
                Try
                    Transaction.Rollback()
                Catch ex_r1 As Exception
                    ' Log error
                    DatabaseLogging.LogEvent(ex_r1.ToString().Substring(0, 250), "Error", "MC 1 RB")

                    ' Warning
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End Try

                ' Close Connection
                If mycn.State = ConnectionState.Open Then mycn.Close()

                ' Warning
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Only the first 250 characters of the exception text go to the log.
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "MC 1")
                Exit Sub

            End Try
        End Using

        ' Company ID
        CommandText = String.Empty

        ' Save Company Data
        CommandText += "INSERT INTO MultiCompanies (CompanyName, CompanyId, Deleted, CreatedOn) "
        CommandText += "VALUES (@CompanyName, @CompanyId, @Deleted, @CreatedOn)"
        Using mycmd As New SqlCeCommand
            mycmd.Transaction = Transaction
            mycmd.Connection = mycn
            mycmd.CommandType = CommandType.Text
            mycmd.CommandText = CommandText
            With mycmd
                .Parameters.AddWithValue("@CompanyName", companyname)
                .Parameters.AddWithValue("@CompanyId", CompanyId)
                ' A new company starts undeleted, so it matches both the loader query and
                ' CompanyNameExists.
                .Parameters.AddWithValue("@Deleted", False)
                ' Typed as DateTime so the current time is stored as a date, not text.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            ' Execute
            Try
                mycmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    Transaction.Rollback()
                Catch ex_r2 As Exception
                    ' Log error
                    DatabaseLogging.LogEvent(ex_r2.ToString().Substring(0, 250), "Error", "MC 2 RB")

                    ' Warning
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                End Try

                ' Close Connection
                If mycn.State = ConnectionState.Open Then mycn.Close()

                ' Warning
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "MC Save 2")
                Exit Sub

            End Try
        End Using

        ' Create Database
        Dim SampleDBFile As String = My.Application.Info.DirectoryPath + "\SampleDB\COMP.db"
        ' The template database must open and close cleanly before anything is committed; if it
        ' fails, the sequence change and the insert are rolled back.
        Dim sampleConn As New SqlCeConnection(BillingData.GetSettingValue(SampleDBFile))

        ' Open & Close Check
        Try
            sampleConn.Open()
            sampleConn.Close()
        Catch ex As Exception
            Transaction.Rollback()
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MessageBox.Show("Invalid Sample Database File!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        ' Database Copy
        Dim filetocopy As String = My.Application.Info.DirectoryPath + "\DATA\" + CompanyId + ".db"

        ' The new company's file is named after its generated code, and any existing file with
        ' that name is deleted first.
        Try

            ' Delete And Filecopy
            If File.Exists(filetocopy) Then : File.Delete(filetocopy) : End If
            ' Copy
            If File.Exists(SampleDBFile) Then
                ' Try
                Try
                    ' A copy failure, a missing template or any other file error each roll back
                    ' the transaction and close mycn.
                    File.Copy(SampleDBFile, filetocopy)
                Catch ex As Exception
                    Transaction.Rollback()
                    If mycn.State = ConnectionState.Open Then mycn.Close()
                    Cursor = Cursors.Default
                    MessageBox.Show("Company Database Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Transaction.Rollback()
                If mycn.State = ConnectionState.Open Then mycn.Close()
                Cursor = Cursors.Default
                MessageBox.Show("Company Database Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        Catch ex As Exception
            Transaction.Rollback()
            If mycn.State = ConnectionState.Open Then mycn.Close()
            Cursor = Cursors.Default
            MessageBox.Show("Company Database Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' END TRANSACTION-1
        Transaction.Commit(CommitMode.Immediate)

        ' Close Conn
        If mycn.State = ConnectionState.Open Then mycn.Close()

        ' Reload
        ReloadCompanies()

        ' Info
        CompanyNameBox.Text = ""
        ' Reached only after the commit; the reload has already started in the background, so the
        ' grid refreshes behind this message.
        MessageBox.Show(String.Format("'{0}' Company Created Successfully", companyname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' True when a non-deleted company has exactly this name; soft-deleted companies do not block
    ''' reuse of a name. Opens and closes the shared mycn, so mycn must be closed when this is
    ''' called.
    ''' </summary>
    Public Function CompanyNameExists(ByVal CompanyName As String) As Boolean

        mycn.Open()
        Dim CommandText As String
        CommandText = "select CompanyName from MultiCompanies where CompanyName = @Name and Deleted = 0"

        Dim mycmd As New SqlCeCommand(CommandText, mycn)

        mycmd.Parameters.AddWithValue("Name", CompanyName)

        Dim sdr As SqlCeDataReader = mycmd.ExecuteReader

        ' Any returned row counts as a match.
        If sdr.Read Then

            sdr.Close()
            mycn.Close()

            Return True
        Else
            sdr.Close()
            mycn.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Takes the Id from column 3, the code from column 2 and the name from column 1 of the current
    ''' row.
    ''' </summary>
    Private Sub DeleteCompanyItem_Click(sender As Object, e As EventArgs) Handles DeleteCompanyItem.Click

        ' Options
        If CompanyGrid.CurrentCell.RowIndex >= 0 Then

            ' These fields are set before DeleteCompany because it binds _selectedRowKey and
            ' _selectedCompanyCode rather than its own arguments.
            _selectedRowKey = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            _selectedCompanyCode = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(2).Value.ToString

            ' Delete
            DeleteCompany(_selectedRowKey, CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Soft delete: after a confirmation that defaults to No, the row is flagged and its DeletedOn
    ''' is set, then the company's database file is removed, all before one commit on a connection
    ''' of its own.
    ''' </summary>
    Private Sub DeleteCompany(ByVal CompanyId As String, ByVal CompanyName As String)

        ' Confirm
        If MessageBox.Show(String.Format("Are you sure to delete selected company '{0}' completely?" + Environment.NewLine +
                                         Environment.NewLine +
                                         "Warning : You won't be able to undo this change. This is irreversible in nature.", CompanyName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        Dim cmdtext As String = String.Empty
        ' The row stays in MultiCompanies with Deleted set, which hides it from the loader and
        ' from the duplicate check.
        cmdtext += "UPDATE MultiCompanies SET Deleted = @Deleted, DeletedOn = @CreatedOn WHERE Id = @Id"

        Using mycn_1 = New SqlCeConnection(cnstr)

            mycn_1.Open()

            ' Transaction
            Dim Transaction As SqlCeTransaction
            ' The transaction covers the update, and the file removal happens before the commit.
            Transaction = mycn_1.BeginTransaction

            ' Save Deleted
            Using mycmd_1 As New SqlCeCommand
                mycmd_1.Transaction = Transaction
                mycmd_1.Connection = mycn_1
                mycmd_1.CommandType = CommandType.Text
                mycmd_1.CommandText = cmdtext
                With mycmd_1
                    .Parameters.AddWithValue("@Id", _selectedRowKey)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' Execute
                Try
                    mycmd_1.ExecuteNonQuery()

                    ' Delete Database
                    Dim filetoremove As String = My.Application.Info.DirectoryPath + "\DATA\" + _selectedCompanyCode + ".db"

                    ' If deleting the file throws, control goes to the catch and the row update is
                    ' rolled back.
                    If File.Exists(filetoremove) Then
                        ' Remove Database File
                        File.Delete(filetoremove)
                    End If

                    ' Committed with Immediate mode, so the change is flushed at once; the reload
                    ' then drops the row from the grid.
                    Transaction.Commit(CommitMode.Immediate)
                    mycn_1.Close()

                    ' Complete Operation
                    MessageBox.Show(String.Format("Company '{0}' Deleted Successfully!!", CompanyName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' Log
                    DatabaseLogging.LogEvent(String.Format("Company '{0}' deleted successfully", CompanyName), "User", "MC Delete")

                    ' Refresh
                    ReloadCompanies()

                Catch ex As Exception

                    ' A failed rollback is logged under its own tag and ends the method.
                    Try
                        Transaction.Rollback()
                    Catch ex_r3 As Exception
                        ' Log error
                        DatabaseLogging.LogEvent(ex_r3.ToString().Substring(0, 250), "Error", "MC Delete RB")

                        ' Warning
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub


                    End Try

                    ' Warning
                    If mycn.State = ConnectionState.Open Then mycn.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "MC Delete")
                    Exit Sub

                End Try

            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Stores the row's Id and code, then passes its name to the repair routine.
    ''' </summary>
    Private Sub RepairDataItem_Click(sender As Object, e As EventArgs) Handles RepairDataItem.Click

        ' Options
        If CompanyGrid.CurrentCell.RowIndex >= 0 Then

            _selectedRowKey = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            _selectedCompanyCode = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(2).Value.ToString

            ' Repair DB
            RepairCompanyDatabase(CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Compacts the selected company's database file, named from _selectedCompanyCode under DATA,
    ''' after a confirmation that defaults to No.
    ''' </summary>
    Private Sub RepairCompanyDatabase(ByVal CompanyName As String)

        ' Confirm
        If MessageBox.Show(String.Format("Are you sure to repair selected company '{0}' data?" + Environment.NewLine +
                                         Environment.NewLine +
                                         "Warning : You won't be able to undo this change. This is irreversible in nature.", CompanyName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' Database File
        Dim SampleDBFile As String = My.Application.Info.DirectoryPath + "\DATA\" + _selectedCompanyCode + ".db"
        ' When no file exists for that code, the user is warned and nothing is touched.
        If File.Exists(SampleDBFile) Then

            ' Compact DB
            Dim engine As New SqlCeEngine(BillingData.GetSettingValue(SampleDBFile))
            ' Passing Nothing compacts the database in place, using the engine's own connection
            ' string.
            engine.Compact(Nothing)

            ' Success
            MessageBox.Show(String.Format("Company '{0}' Data Repaired Successfully!!", CompanyName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Log
            DatabaseLogging.LogEvent(String.Format("Company '{0}' data repaired successfully", CompanyName), "User", "MC Repair")

        Else

            ' Not Found
            MessageBox.Show("Database not available for selected company!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub

    ''' <summary>
    ''' Fills all three selection fields before opening the restore form as an owned window, at most
    ''' once at a time.
    ''' </summary>
    Private Sub RestoreDataItem_Click(sender As Object, e As EventArgs) Handles RestoreDataItem.Click

        ' Options
        If CompanyGrid.CurrentCell.RowIndex >= 0 Then
            _selectedRowKey = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            _selectedCompanyCode = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            _selectedCompanyName = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(1).Value.ToString

            ' Popup
            If DataRestoreForm.Visible = False Then
                DataRestoreForm.Show(Me)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Like the restore item, but opens the backup form.
    ''' </summary>
    Private Sub BackupDataItem_Click(sender As Object, e As EventArgs) Handles BackupDataItem.Click

        ' Options
        If CompanyGrid.CurrentCell.RowIndex >= 0 Then
            _selectedRowKey = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            _selectedCompanyCode = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            _selectedCompanyName = CompanyGrid.Rows(CompanyGrid.CurrentCell.RowIndex).Cells(1).Value.ToString

            ' Popup
            If DataBackupForm.Visible = False Then
                DataBackupForm.Show(Me)
            End If

        End If

    End Sub

    ''' <summary>
    ''' TitleLabel acts as a placeholder, visible only while the name box is empty.
    ''' </summary>
    Private Sub CompanyNameBox_TextChanged(sender As Object, e As EventArgs) Handles CompanyNameBox.TextChanged

        ' Name
        If CompanyNameBox.TextLength > 0 Then
            TitleLabel.Visible = False
        Else
            TitleLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking the placeholder moves focus to the box under it.
    ''' </summary>
    Private Sub TitleLabel_Click(sender As Object, e As EventArgs) Handles TitleLabel.Click
        CompanyNameBox.Focus()
    End Sub

    ''' <summary>
    ''' Checks the typed password against the fixed ADMIN user; with the user name fixed, only an
    ''' empty password triggers the validation message.
    ''' </summary>
    Private Sub SecureAccessButton_Click(sender As Object, e As EventArgs) Handles SecureAccessButton.Click

        Dim username As String = "ADMIN"
        Dim password As String = Trim(PasswordBox.Text)

        ' Validation

        If username = "" Or password = "" Then
            MessageBox.Show("Enter Valid Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Authentication
        mycn.Open()
        ' The user must also be Active and not deleted for the row to match.
        Dim commandtext As String = "Select UserName, Id from UserMaster where UserName = @UserName And UserPassword = @Password And Active = @Active and Deleted = 0"
        Dim mycmd As SqlCeCommand
        mycmd = New SqlCeCommand(commandtext, mycn)

        mycmd.Parameters.AddWithValue("UserName", username)
        mycmd.Parameters.AddWithValue("Password", password)
        mycmd.Parameters.AddWithValue("Active", True)

        Dim sdr As SqlCeDataReader
        sdr = mycmd.ExecuteReader()

        ' A match hides SecurePanel and moves the user on to the company name box; otherwise the
        ' password is cleared and a warning shown.
        If sdr.Read Then

            ' Allow Access
            SecurePanel.Visible = False
            CompanyNameBox.Focus()

        Else

            ' Deny
            PasswordBox.Text = ""

            ' Warning
            MessageBox.Show("Enter Valid Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

        ' The reader and the shared connection are closed on both paths, leaving mycn free for the
        ' other methods.
        sdr.Close()
        mycn.Close()

    End Sub

    ''' <summary>
    ''' PasswordPromptLabel works as a placeholder, like TitleLabel.
    ''' </summary>
    Private Sub PasswordBox_TextChanged(sender As Object, e As EventArgs) Handles PasswordBox.TextChanged

        ' Password
        If PasswordBox.TextLength > 0 Then
            PasswordPromptLabel.Visible = False
        Else
            PasswordPromptLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Focus is set in Shown, once the form is visible, so the user can type the password straight
    ''' away.
    ''' </summary>
    Private Sub CompanyManagementForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PasswordBox.Focus()
    End Sub

    Private Sub PasswordPromptLabel_Click(sender As Object, e As EventArgs) Handles PasswordPromptLabel.Click
        ' Clicking the prompt moves focus to the password box under it.
        PasswordBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter submits the password through the button's click handler; Handled stops further
    ''' processing of the key.
    ''' </summary>
    Private Sub PasswordBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PasswordBox.KeyDown
        ' Enter Key
        If e.KeyCode = Keys.Enter Then
            SecureAccessButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restarts the whole application rather than only closing this form.
    ''' </summary>
    Private Sub LoginButton_Click(sender As Object, e As EventArgs) Handles LoginButton.Click

        ' Restart Tool
        Application.Restart()

    End Sub
End Class
