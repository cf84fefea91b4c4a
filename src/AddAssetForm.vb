' Collects a new asset account's name, code, opening balance and balance date, and saves it to a
' SQL Server Compact database. Load sets the defaults and the date lock, and the key handlers keep
' the balance box to a decimal number with at most two places. The save handler checks rights, the
' required name, duplicates and reserved names before it writes anything. The AssetMaster row and,
' for a positive balance, an AssetRegister opening entry are written in one transaction on the
' form's shared connection, and each database step opens and closes that connection itself.
Imports System.Data.SqlServerCe

Public Class AddAssetForm
    Private Connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Both the save handler and AssetNameExists open this connection and close it before
    ''' returning, so their database work must not overlap.
    ''' </summary>
    Dim Conn As SqlCeConnection = New SqlCeConnection(Connstring)

    Private Sub frmaddassetmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users who hold the View right on the global date lock cannot change the balance date, so
        ' it stays at today.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            BalanceDatePicker.Enabled = False
        End If
        BalanceDatePicker.Focus()
        ' Today's date with no time part, which is later written as the opening entry's TranDate.
        BalanceDatePicker.Value = Now.Date
        CurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

    Private Sub AcNameLeave(sender As Object, e As EventArgs) Handles AssetNameBox.Leave
        ' Trimming and title-casing on leave makes the name typed match the form that the
        ' duplicate check and the insert will use.
        AssetNameBox.Text = AppUtilities.ToTitleCase(Trim(AssetNameBox.Text))
    End Sub

    Private Sub KeyPressEventhandlerValidation(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles OpeningBalanceBox.KeyPress
        ' Digits, control keys such as Backspace, and the decimal point pass; every other key is
        ' swallowed.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Then
        Else
            e.Handled = True
        End If
        ' A second decimal point is rejected.
        If (OpeningBalanceBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If OpeningBalanceBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                ' Blocks a third decimal digit: for "12.50" the dot is at index 2 and 5 - 2 = 3,
                ' so a digit typed after the dot is dropped. Typing before the dot, or over a
                ' selection, is still allowed.
                If OpeningBalanceBox.Text.Length - OpeningBalanceBox.Text.IndexOf(".") = 3 AndAlso OpeningBalanceBox.SelectionStart > OpeningBalanceBox.Text.IndexOf(".") AndAlso OpeningBalanceBox.SelectionLength = 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

#Region "Save Balance"
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' In this mode the form closes and shows a notice, and nothing is saved.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not UserRights.IsAllowed("asset_account", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A blank name shows the error icon and moves focus back. The warning box appears only
        ' when confirmations are switched on.
        If Trim(AssetNameBox.Text) = "" Then
            If Trim(AssetNameBox.Text) = "" Then
                ErrorAcNameIcon.Visible = True
                AssetNameBox.Focus()
            Else
                ErrorAcNameIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ErrorAcNameIcon.Visible = False
            ' The name is normalised again because the Leave handler may not have run, for example
            ' when Ctrl+S is pressed while the name box still has focus.
            AssetNameBox.Text = AppUtilities.ToTitleCase(Trim(AssetNameBox.Text))
            Dim AsAcName As String = Trim(AssetNameBox.Text)
            Dim AsCode As String = Trim(AssetCodeBox.Text)
            ' Val reads the leading number and gives 0 for empty text, so "250.75" becomes 250.75
            ' here.
            Dim OpBalance As String = Val(OpeningBalanceBox.Text)
            Dim YesOrNo As DialogResult
            ' The Yes/No prompt is shown only when the dashboard's confirmation setting is on.
            If (My.Forms.DashboardForm.ConfirmActions) Then
                YesOrNo = MessageBox.Show(String.Format("Are you sure to save asset account '{0}' ?", AsAcName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If YesOrNo = DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' This check opens and closes Conn itself, so it has to run while Conn is closed,
            ' before the connection is opened for the transaction.
            If (AssetNameExists(AsAcName)) Then
                MessageBox.Show("Asset account name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AssetNameBox.Focus()
                Exit Sub
            End If

            ' A True result means the name is reserved, so the save is refused.
            If DatabaseChecks.IsValidAccountName(AsAcName) Then
                MessageBox.Show("This is reserved name and you are not allowed to use!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AssetNameBox.Focus()
                Exit Sub
            End If
            Conn.Open()
            Dim SqlTran As SqlCeTransaction
            ' One transaction covers both inserts, so an asset is never committed without its
            ' opening entry when a balance was given.
            SqlTran = Conn.BeginTransaction
            Dim Query As String = String.Empty
            Query &= "INSERT INTO AssetMaster (AssetName, AssetCode, CreatedBy, CreatedOn) "
            Query &= "VALUES (@AssetAcId, @AssetCode, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = SqlTran
                    .Connection = Conn
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    With .Parameters
                        ' The @AssetAcId placeholder fills the AssetName column with the account
                        ' name.
                        .AddWithValue("@AssetAcId", AsAcName)
                        .AddWithValue("@AssetCode", AsCode)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                        .CommandText = "Select @@IDENTITY"
                        Convert.ToInt32(.ExecuteScalar())
                    Catch ex As Exception
                        ' On failure the transaction is rolled back. If the rollback itself
                        ' throws, the connection is closed and that error is logged under its own
                        ' "RB" tag. Either way the handler exits without committing.
                        Try
                            SqlTran.Rollback()
                        Catch ex1 As Exception
                            If Conn.State = ConnectionState.Open Then Conn.Close()
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Add Asset 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Conn.State = ConnectionState.Open Then
                            Conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Only the first 250 characters of the exception text are logged, tagged
                        ' with the step that failed.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Add Asset 1")
                        Exit Sub
                    End Try
                End With
            End Using
            'Cash TRN for Opening Balance
            Query = String.Empty
            ' The register entry is written only for a balance above zero. An empty or zero
            ' balance gives Val 0, so only the AssetMaster row is committed.
            If (Val(OpBalance) > 0) Then
                '-------------------Insert into Registers
                Query &= "INSERT INTO AssetRegister (AssetAcId, AssetAcName, TranDate, TranType, RefNo, FullName, Qty, PayMode, Amount, CreatedBy, CreatedOn) "
                Query &= "VALUES (@AssetAcId, @AssetAcName, @TranDate, @TranType, @RefNo, @FullName, @Qty, @PayMode, @Amount, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = SqlTran
                        .Connection = Conn
                        .CommandType = CommandType.Text
                        .CommandText = Query
                        With .Parameters
                            ' Both the id and name columns of the register receive the account
                            ' name.
                            .AddWithValue("@AssetAcId", AsAcName)
                            .AddWithValue("@AssetAcName", AsAcName)
                            ' The balance date comes from the picker with its time dropped, while
                            ' CreatedOn keeps the full current timestamp.
                            .Add("@TranDate", SqlDbType.DateTime).Value = BalanceDatePicker.Value.Date
                            .AddWithValue("@TranType", "Opening Balance")
                            .AddWithValue("@RefNo", DBNull.Value)
                            .AddWithValue("@FullName", DBNull.Value)
                            .AddWithValue("@Qty", "1")
                            .AddWithValue("@PayMode", DBNull.Value)
                            .AddWithValue("@Amount", Val(OpBalance))
                            .AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                SqlTran.Rollback()
                            Catch ex1 As Exception
                                If Conn.State = ConnectionState.Open Then Conn.Close()
                                DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Add Asset 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If Conn.State = ConnectionState.Open Then
                                Conn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Add Asset 2 Save")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If
            ' This line is reached only when every insert has succeeded. Immediate mode writes the
            ' commit straight to the database file.
            SqlTran.Commit(CommitMode.Immediate)
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            ' Setting the result to OK tells the form that opened this dialog that an account was
            ' added.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            MessageBox.Show(String.Format("Asset Account '{0}' Added Successfully !!", AsAcName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any AssetMaster row has exactly this name. The reader and the connection
    ''' are closed on both branches before returning.
    ''' </summary>
    Public Function AssetNameExists(ByVal text As String) As Boolean
        Conn.Open()
        Dim str As String = ("Select AssetName from AssetMaster where AssetName = @Name")
        Dim com As New SqlCeCommand(str, Conn)
        com.Parameters.AddWithValue("Name", text)
        Dim rd As SqlCeDataReader = com.ExecuteReader
        If rd.Read Then
            rd.Close()
            Conn.Close()
            Return True
        Else
            rd.Close()
            Conn.Close()
        End If
        Return False
    End Function
#End Region


    ''' <summary>
    ''' Escape closes the form without saving, and Ctrl+S runs the same path as clicking Save.
    ''' </summary>
    Private Sub KeyDown1(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

End Class
