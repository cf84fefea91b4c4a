' Form that adds one capital account to the CapitalAcMaster table of a SQL Server Compact
' database. Saving runs as a chain of gates: admin mode, user rights, a non-empty name, optional
' confirmation, a duplicate check, then a reserved-name check; only then is the row inserted
' inside a transaction and committed. The form-level connection conn is shared by the save handler
' and CapitalAccountExists. Each opens and closes it itself, so the duplicate check must finish
' and close conn before the save handler opens it again. Escape closes the form and Ctrl+S
' triggers the same save path as the button.
Imports System.Data.SqlServerCe

Public Class AddCapitalAccountForm

    'connecting db
    Dim connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' A single connection serves the whole form and is opened and closed around each database
    ''' operation rather than held open.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstring)

#Region "FORM LOAD"
    Private Sub frmaddcapitalmaster_load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        AcNameTextBox.Focus()
    End Sub
#End Region
    Private Sub txtacname_Leave(sender As Object, e As EventArgs) Handles AcNameTextBox.Leave
        ' Trims and title-cases the name when focus leaves the box, so the user sees the form that
        ' will be stored and compared.
        AcNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AcNameTextBox.Text))
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In admin mode the form closes and shows the message, and nothing is saved.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Permission is checked against the "capital_account" module for the "Add" action before
        ' any validation.
        If UserRights.IsAllowed("capital_account", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' A blank or whitespace-only name shows the error picture and refocuses the box. The text
        ' message appears only when ConfirmActions is on, and the method returns in both cases.
        If Trim(AcNameTextBox.Text) = "" Then
            If Trim(AcNameTextBox.Text) = "" Then
                ErrorAcNamePictureBox.Visible = True
                AcNameTextBox.Focus()
            Else
                ErrorAcNamePictureBox.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return

        Else
            ErrorAcNamePictureBox.Visible = False
        End If

        ' The normalisation is repeated here so the saved value is title-cased even if the Leave
        ' handler has not run.
        AcNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AcNameTextBox.Text))
        Dim asg As String = Trim(AcNameTextBox.Text)

        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show(String.Format("Are you sure to save capital account '{0}' ?", asg), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        ' An exact match on CapitalAcName counts as a duplicate. This call opens and closes conn
        ' itself, so it must come before conn.Open below.
        If CapitalAccountExists(asg) Then
            MessageBox.Show("Capital account name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AcNameTextBox.Focus()
            Return
        End If

        ' When IsValidAccountName returns True, the name is refused as reserved.
        If DatabaseChecks.IsValidAccountName(asg) Then
            MessageBox.Show("This is reserved name and you are not allowed to use!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AcNameTextBox.Focus()
            Return
        End If


        conn.Open()
        Dim transaction As SqlCeTransaction = conn.BeginTransaction()

        'Insert query for capitalaccount table
        Dim chartofac As String = String.Empty
        chartofac &= "INSERT INTO CapitalAcMaster (CapitalAcId, CapitalAcName, CreatedBy, CreatedOn) "
        chartofac &= "VALUES (@CapitalAcId, @CapitalAcName, @CreatedBy, @CreatedOn)"


        'Executing queries
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            'commandstring, connection is conn as defined above 
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = chartofac
            With cmd.Parameters
                'adding values to the parametrised query
                .AddWithValue("@CapitalAcId", asg)
                .AddWithValue("@CapitalAcName", asg)
                .AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn is typed explicitly as DateTime and set to local time.
                .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                'executing the command
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Select @@IDENTITY"
                Dim scopeidchart = Convert.ToInt32(cmd.ExecuteScalar())

            Catch ex As Exception
                Try
                    ' On failure the insert is rolled back. If the rollback itself throws, the
                    ' connection is closed, the rollback error is logged and the method exits.
                    transaction.Rollback()
                Catch exrb As Exception
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "Add Capital 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Only the first 250 characters of the exception text go to the log, tagged with
                ' this step's label.
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Add Capital 1")
                Exit Sub
            End Try
        End Using  'Dispose cmd object

        ' CommitMode.Immediate flushes the change to the database file before Commit returns.
        transaction.Commit(CommitMode.Immediate)

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' Setting DialogResult to OK tells a caller that used ShowDialog that a row was added.
        DialogResult = DialogResult.OK
        MessageBox.Show(String.Format("Capital Account '{0}' Added Successfully !!", asg), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub

    Public Function CapitalAccountExists(ByVal _asg As String) As Boolean


        conn.Open()
        Dim sql As String = "Select CapitalAcName from CapitalAcMaster where CapitalAcName = @Name"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("Name", _asg)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader

        ' Any returned row means the name exists. The reader and connection are closed on both
        ' branches so conn can be reopened by the caller.
        If reader.Read() Then
            reader.Close()
            conn.Close()
            Return True
        Else
            reader.Close()
            conn.Close()
            Return False

        End If

    End Function
    Private Sub frmaddcapitalmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

End Class
