' Lists tax payment records stored in a SQL Server Compact table, grouped under three fixed tax
' types shown in the left grid. Choosing a type sets Account_Name and Account_Group through
' loadrightpanel, which starts a BackgroundWorker query; the completion handler binds the rows and
' shows the summed Amount. Add and modify open one of two entry dialogs depending on whether the
' type is GST, and both reload the list when the dialog returns OK. Delete checks the user's
' right, asks for confirmation and sometimes a passcode, then removes the row in a transaction. A
' close requested during a query is held back until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class TaxPaymentForm
    ''' <summary>
    ''' Read once per form instance and reused by every query and delete below.
    ''' </summary>
    Dim sqlconstring As String = BillingData.GetConnectionString()
    Dim sqlconn As SqlCeConnection = New SqlCeConnection(sqlconstring)
    ''' <summary>
    ''' True until the first click in the category grid; while True, loading highlights the first
    ''' row, and mouse-leave repainting stays off.
    ''' </summary>
    Dim statuscheck As Boolean = True

    ''' <summary>
    ''' Set by FormClosing so the completion handler knows to finish a close that was held back
    ''' while the query ran.
    ''' </summary>
    Dim closeflag As Boolean = False
    ''' <summary>
    ''' Set in DoWork and cleared in RunWorkerCompleted; category clicks skip reloading while it is
    ''' set.
    ''' </summary>
    Dim backgroundWorkerBusy As Boolean = False
    ''' <summary>
    ''' Replaced by each DoWork run and read by the completion handler on the UI thread.
    ''' </summary>
    Dim dt As DataTable = New DataTable

    Dim CumulativeAmount As Decimal = 0
    ''' <summary>
    ''' Account_Name and Account_Group both hold the same tax type name; Name is the query key and
    ''' Group chooses the entry dialog.
    ''' </summary>
    Dim Account_Name As String = String.Empty
    Dim Account_Group As String = String.Empty

    Dim Modify_Account_Name As String = String.Empty
    Dim Modify_Account_Group As String = String.Empty
    ''' <summary>
    ''' Id of the record last clicked in the records grid, read from its hidden column 5, used by
    ''' modify and delete.
    ''' </summary>
    Dim Modify_Account_Ro_id As String = String.Empty
    Dim taxgrouptable As DataTable = New DataTable

    ''' <summary>
    ''' The permission check runs before any table is built, so a denied user gets no data before
    ''' the form closes.
    ''' </summary>
    Private Sub frmmanagetaxespayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'UserPermission
        If Not UserRights.IsAllowed("account_tax_payment", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Close()
            Exit Sub
        End If
        ' Columns must exist before defineddata adds rows to them.
        defineddtaxgrouptable()
        defineddata()

    End Sub

    Private Sub defineddtaxgrouptable()
        taxgrouptable.Columns.Add("TaxAcName", GetType(String))
        taxgrouptable.Columns.Add("Id", GetType(String))
    End Sub

    Private Sub defineddata()
        ' Clearing first keeps repeated calls from duplicating the three type rows.
        taxgrouptable.Clear()
        taxgrouptable.AcceptChanges()
        taxgrouptable.Rows.Add(New Object() {"GST", "1"})
        taxgrouptable.Rows.Add(New Object() {"Cess", "2"})
        taxgrouptable.Rows.Add(New Object() {"TCS", "3"})

        ' Guards against an empty type table; with the three rows just added, the controls are
        ' shown.
        If taxgrouptable.Rows.Count <= 0 Then
            btnadd.Visible = False
            Panel5.Visible = False
            lblbalance.Visible = False
            lblacid.Visible = False
            GroupLedger.Visible = False
        Else
            btnadd.Visible = True
            Panel5.Visible = True
            lblbalance.Visible = True
            lblacid.Visible = True
            GroupLedger.Visible = True
            DataGridViewCategory.RowTemplate.Height = 50
            DataGridViewCategory.DataSource = taxgrouptable
            ' Column 1 holds the Id, which stays in the table but is hidden from view.
            DataGridViewCategory.Columns(1).Visible = False
            If statuscheck Then
                DataGridViewCategory.Rows(0).DefaultCellStyle.ForeColor = Color.Black
                DataGridViewCategory.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                ' Row 0 cell 0 is "GST", so the form opens showing GST records.
                Modify_Account_Group = DataGridViewCategory.Rows(0).Cells(0).Value.ToString()
                loadrightpanel(Modify_Account_Group)
            End If

        End If
    End Sub

    Private Sub dtgroupcategory_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCategory.CellClick
        If e.RowIndex >= 0 Then
            Dim nAbsX As Integer
            Dim nAbsY As Integer
            nAbsX = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            nAbsY = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim pnt As Point = New Point(nAbsX, nAbsY)
            Modify_Account_Group = DataGridViewCategory.Rows(e.RowIndex).Cells(0).Value.ToString()
            ' Picking any row other than the first repaints row 0 in the blue style, undoing its
            ' initial grey highlight.
            If e.RowIndex > 0 Then
                DataGridViewCategory.Rows(0).DefaultCellStyle.ForeColor = Color.White
                DataGridViewCategory.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            End If
            statuscheck = False
            ' While a query runs, a click still records the chosen type but does not start another
            ' load.
            If backgroundWorkerBusy = False Then
                loadrightpanel(Modify_Account_Group)
            End If

        End If
    End Sub

    Private Sub dtgroupcategory_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridViewCategory.DataBindingComplete
        DataGridViewCategory.ClearSelection()
    End Sub

    Private Sub dtgroupcategory_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCategory.CellMouseEnter
        DataGridViewCategory.Cursor = Cursors.Hand
    End Sub

    Private Sub dtgroupcategory_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCategory.CellMouseLeave
        ' Only after the first click; each row the pointer leaves is painted blue with white text.
        If statuscheck = False AndAlso e.RowIndex >= 0 Then
            DataGridViewCategory.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            DataGridViewCategory.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            DataGridViewCategory.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The argument is the tax type name such as "Cess", not a numeric id; it becomes both the
    ''' display name and the query key.
    ''' </summary>
    Private Sub loadrightpanel(Account_Id As String)

        CumulativeAmount = 0
        lblacid.Text = "Tax Type : " & Account_Id
        Account_Name = Account_Id
        Account_Group = Account_Id
        ' Shows zero until the completion handler computes the real total.
        lblbalance.Text = "Total : " & Defaults.CurrencySymbol & " 0.00"
        Me.Text = "Tax Account - " & Account_Name
        LoadRecords()
    End Sub

    'Existing Set of Data Showing on DataGridView
    Friend Sub LoadRecords()
        ' RunWorkerAsync throws if the worker is already running, so the user is told to retry
        ' instead.
        If BackgroundSearch.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            BackgroundSearch.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        backgroundWorkerBusy = True

        Dim fetchdata As String = String.Empty
        ' TaxAcId is matched against the type name, and rows come back oldest first.
        fetchdata = "SELECT TranDate, RefNo, PayMode, Amount, Remarks, Id from TaxPayRegister WHERE TaxAcId = @Id ORDER BY TranDate ASC"
        Using sqlconn As New SqlCeConnection(sqlconstring)

            Using sqlcmd As New SqlCeCommand(fetchdata, sqlconn)
                sqlcmd.Parameters.AddWithValue("Id", Account_Name)
                Using sqladp As New SqlCeDataAdapter(sqlcmd)
                    ' A fresh table per run keeps rows from an earlier type out of this result.
                    dt = New DataTable
                    ' Fill opens and closes the connection on its own.
                    sqladp.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        backgroundWorkerBusy = False
        ' A close was held back while the query ran; finish it now instead of binding the results.
        If closeflag Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closeflag = False
            Exit Sub
        End If
        ImageLoading.Visible = False
        ' On a query error the loading image is hidden but the records grid stays hidden too.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If dt.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If
        ' Column 3 is Amount, formatted with Indian digit grouping.
        DataGridView1.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.RowTemplate.Height = 30
        ' Binding a copy keeps the grid's data separate from dt, which the next DoWork run
        ' replaces.
        DataGridView1.DataSource = dt.Copy()
        DataGridView1.ClearSelection()
        DataGridView1.PerformLayout()
        ' The Id column is hidden but is still read by the records grid click handler.
        DataGridView1.Columns(5).Visible = False
        ' SUM over no rows gives DBNull, so "0" is used and converted to 0; amounts 100000 and
        ' 23456.7 give 123456.7, shown as "1,23,456.70".
        CumulativeAmount = IIf(IsDBNull(dt.Compute("SUM(Amount)", "")), "0", dt.Compute("SUM(Amount)", ""))
        lblbalance.Text = "Total : " & Defaults.CurrencySymbol & " " & CumulativeAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        ' GST payments use PaymentForm, every other type uses TaxPaymentForm2; both receive the
        ' type name as id and name.
        If Account_Group = "GST" Then
            Dim addtaxpayment As New PaymentForm With {._taxAccountId = Account_Name, ._taxAccountName = Account_Group}
            Dim res As DialogResult = addtaxpayment.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                LoadRecords()
            End If
        Else
            Dim addtaxpayment As New TaxPaymentForm2 With {._taxAccountId = Account_Name, ._taxAccountName = Account_Group}
            Dim res As DialogResult = addtaxpayment.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                LoadRecords()
            End If
        End If


    End Sub


    ''' <summary>
    ''' Records which row the context menu acts on; clicks in column 0 select the row without
    ''' opening the menu.
    ''' </summary>
    Private Sub dtgrid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then
            Dim nAbsX As Integer
            Dim nAbsY As Integer
            ' Menu position is the screen mouse position taken relative to the form's outer
            ' location.
            nAbsX = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            nAbsY = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim pnt As Point = New Point(nAbsX, nAbsY)
            Modify_Account_Ro_id = Me.DataGridView1.Rows(e.RowIndex).Cells(5).Value.ToString()
            Modify_Account_Name = Account_Group
            If e.ColumnIndex <> 0 Then
                ContextMenuStrip1.Show(Me, pnt)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same routing as add, with _recordId passed so the dialog works on the existing record.
    ''' </summary>
    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyParticularToolStripMenuItem.Click
        If Account_Group = "GST" Then
            Dim addtaxpayment As New PaymentForm With {._taxAccountId = Account_Name, ._taxAccountName = Account_Group, ._recordId = Modify_Account_Ro_id}
            Dim res As DialogResult = addtaxpayment.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                LoadRecords()
            End If
        Else

            Dim addtaxpayment As New TaxPaymentForm2 With {._taxAccountId = Account_Name, ._taxAccountName = Account_Group, ._recordId = Modify_Account_Ro_id}
            Dim res As DialogResult = addtaxpayment.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                LoadRecords()
            End If
        End If


    End Sub


    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click

        'User Permission
        If Not UserRights.IsAllowed("account_tax_payment", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter does not delete.
        Dim dialog As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected transaction of this account?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", Modify_Account_Ro_id), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If dialog = DialogResult.No Then
            Exit Sub
        End If
        Dim validate As New PasscodeForm
        ' The passcode is asked only when the session holds an approval code.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim valid As DialogResult = validate.ShowDialog()
            If valid <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim Sqlquery As String = String.Empty
        Sqlquery = "Delete From TaxPayRegister WHERE Id = @Id"
        ' The delete runs inside a transaction so it can be rolled back if the command fails.
        Using sqlconn As New SqlCeConnection(sqlconstring)
            sqlconn.Open()
            Dim sqlcmdtrans As SqlCeTransaction = sqlconn.BeginTransaction
            Using sqlcmd As New SqlCeCommand()
                sqlcmd.Transaction = sqlcmdtrans
                sqlcmd.Connection = sqlconn
                sqlcmd.CommandType = CommandType.Text
                sqlcmd.CommandText = Sqlquery
                sqlcmd.Parameters.AddWithValue("@Id", Modify_Account_Ro_id)
                Try
                    sqlcmd.ExecuteNonQuery()
                    ' Immediate mode flushes the commit to the database file before returning.
                    sqlcmdtrans.Commit(CommitMode.Immediate)
                    sqlconn.Close()
                    MessageBox.Show(String.Format("Selected '{0}' Transaction Deleted Successfully!!", Modify_Account_Name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Selected '{0}' tranaction deleted successfully", Modify_Account_Name), "User", "Tax Pay Delete")
                    ' Reloads so the deleted row and the total disappear from the view.
                    LoadRecords()
                Catch ex As Exception
                    Try
                        ' A failed rollback is logged under its own event name and ends the
                        ' handler with one message.
                        sqlcmdtrans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Tax Pay Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Tax Pay Delete")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    Private Sub Reminder_Click(sender As Object, e As EventArgs) Handles btnreminder.Click
        Dim newfrm As New ReminderForm()
        newfrm.ShowDialog()
    End Sub

    Private Sub btncalc_Click(sender As Object, e As EventArgs) Handles btncalc.Click
        ' Opens the system calculator as a separate process.
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

    ''' <summary>
    ''' closeflag is set on every close; only a running query cancels the close and disables the
    ''' form until the completion handler closes it.
    ''' </summary>
    Private Sub frmmanagetaxespayment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        closeflag = True
        If BackgroundSearch.IsBusy Then
            ' DoWork never checks CancellationPending, so the close waits until the query
            ' finishes.
            BackgroundSearch.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub

End Class
