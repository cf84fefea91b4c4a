' Lists asset accounts from AssetMaster in CategoryGrid and shows the chosen account's register,
' the AssetRegister rows, in RegisterGrid, together with a net value or a profit or loss on sale.
' Choosing an account runs loadassetaccountledger, which reads the master row and then calls
' RefreshRegister to start SearchWorker, which fills datatx off the UI thread. The worker's
' completion handler binds the grid and computes the totals. Those totals and IsSaleTransacted
' then gate later adds, edits and deletes, so those actions depend on the last completed load.
' Dialogs that add or change rows trigger a reload when they return OK, and closing the form waits
' for a running load to finish.
Imports System.ComponentModel
Imports System.Data.SqlServerCe


Public Class AssetAccountForm

    ''' <summary>
    ''' Connection string for every query; the methods with Using blocks build their own short-lived
    ''' connections from it.
    ''' </summary>
    Dim sqlcst As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by loadassetaccountledger and btndelete_Click; each opens it and
    ''' closes it before returning, and each expects it closed when it starts.
    ''' </summary>
    Dim sqlcs As New SqlCeConnection(sqlcst)

    ''' <summary>
    ''' True until the user clicks an account row. While True, loadassetaccountlist highlights the
    ''' first row and loads its ledger; btndelete_Click sets it back so the list reopens on its
    ''' first account.
    ''' </summary>
    Dim Flag As Boolean = True

    ''' <summary>
    ''' Set by FormClosing so the worker's completion handler closes the form instead of updating
    ''' the grids.
    ''' </summary>
    Dim Exiting As Boolean = False
    ''' <summary>
    ''' True while SearchWorker's DoWork runs; account clicks during that time change
    ''' SelectedTransaction but start no ledger load.
    ''' </summary>
    Dim BusyFlag As Boolean = False

    ''' <summary>
    ''' Per-type sums over the loaded register: opening balance, the Appreciate total
    ''' (saleProfitAmount), the Depreciate total (profitloss) and the Sale total (dtpAmount);
    ''' drCrAmount holds the figure shown in BalanceLabel.
    ''' </summary>
    Dim openingBalance As Decimal = 0.00
    Dim drCrAmount As Decimal = 0.00
    Dim dtpAmount As Decimal = 0.00
    Dim profitloss As Decimal = 0.00
    Dim saleProfitAmount As Decimal = 0.00

    ''' <summary>
    ''' Both take the AssetName of the loaded master row, so the register is filtered and the asset
    ''' is deleted by name, not by the Id column.
    ''' </summary>
    Dim SelectedAssetAcId As String = String.Empty
    Dim SelectedAssetAcName As String = String.Empty

    ''' <summary>
    ''' Id and TranType of the register row last clicked, read by the edit and delete menu handlers.
    ''' </summary>
    Dim SelectedTransactionRefID As String = String.Empty
    Dim SelectedTransactionName As String = String.Empty


    ''' <summary>
    ''' True when the last loaded register has any row of TranType Sale; it blocks new Appreciate,
    ''' Depreciate and Sale entries and any edit or delete of Appreciate and Depreciate rows.
    ''' </summary>
    Dim IsSaleTransacted As Boolean = False

    ''' <summary>
    ''' AssetName of the account row last clicked or auto-selected.
    ''' </summary>
    Dim SelectedTransaction As String = String.Empty

    ''' <summary>
    ''' Filled on the worker thread and read by the completion handler; each load replaces it with a
    ''' new table.
    ''' </summary>
    Dim datatx As New DataTable

    ''' <summary>
    ''' Closes the form before any data is read when the user lacks View rights on asset_account.
    ''' </summary>
    Private Sub frmsearch1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        If Not UserRights.IsAllowed("asset_account", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        loadassetaccountlist()

    End Sub

    ''' <summary>
    ''' Reloads the account list after a new asset is added; once Flag is False this does not change
    ''' the ledger already shown.
    ''' </summary>
    Private Sub lbllinkaddass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAccountLink.Click
        Dim ob As New AddAssetForm
        If ob.ShowDialog() = DialogResult.OK Then
            loadassetaccountlist()
        End If

    End Sub

    ''' <summary>
    ''' Holds the AssetName and Id list bound to CategoryGrid.
    ''' </summary>
    Private datatable As DataTable = New DataTable

    ''' <summary>
    ''' Reads every asset ordered by Id, then shows either the account panel or NoDataLabel,
    ''' depending on whether any row came back.
    ''' </summary>
    Private Sub loadassetaccountlist()

        Using sqlconection As SqlCeConnection = New SqlCeConnection(sqlcst)
            Using sqlcmd As SqlCeCommand = New SqlCeCommand("SELECT AssetName, Id from AssetMaster Order By Id ASC", sqlconection)
                Using da As SqlCeDataAdapter = New SqlCeDataAdapter(sqlcmd)
                    datatable = New DataTable
                    da.Fill(datatable)
                End Using
            End Using
        End Using

        ' With no assets, every action link, the ledger group and the labels are hidden, and no
        ' ledger is loaded.
        If datatable.Rows.Count <= 0 Then
            AppreciateLink.Visible = False
            DepreciateLink.Visible = False
            SellLink.Visible = False
            ButtonPanel.Visible = False
            BalanceLabel.Visible = False
            AccountIdLabel.Visible = False
            AccountNameLabel.Visible = False
            LedgerGroup.Visible = False
            NoDataLabel.Visible = True
        Else
            AppreciateLink.Visible = True
            DepreciateLink.Visible = True
            SellLink.Visible = True
            ButtonPanel.Visible = True
            BalanceLabel.Visible = True
            AccountIdLabel.Visible = True
            AccountNameLabel.Visible = True
            LedgerGroup.Visible = True
            NoDataLabel.Visible = False
            CategoryGrid.RowTemplate.Height = 40
            CategoryGrid.DataSource = datatable
            ' Column 1 is Id, so only AssetName stays visible; column 0 is the one the click
            ' handlers read.
            CategoryGrid.Columns(1).Visible = False
            ' Runs only on the first load or after an asset delete: row 0 gets a grey highlight
            ' and its ledger is loaded, so the panel never shows without an account.
            If Flag = True Then
                CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
                CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                SelectedTransaction = CategoryGrid.Rows(0).Cells(0).Value.ToString
                loadassetaccountledger(SelectedTransaction)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Header clicks, which have RowIndex -1, are ignored.
    ''' </summary>
    Private Sub DataGridViewCategory_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim CellLocation As New Point(MousePosition.X - Location.X - 5,
        MousePosition.Y - Location.Y - 23)
            Dim locationLocation As New Point(CellLocation.X, CellLocation.Y)

            SelectedTransaction = CategoryGrid.Rows(e.RowIndex).Cells(0).Value.ToString

            ' Clicking any row except the first restyles row 0 white on blue, replacing the grey
            ' first-load highlight with the style the mouse-leave handler gives visited rows.
            If e.RowIndex > 0 Then
                CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.White
                CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            End If

            ' From here on, mouse-leave restyles rows and list reloads no longer auto-select row
            ' 0.
            Flag = False
            ' Skipped while the worker runs, so a click during a load leaves the previous
            ' account's register on screen.
            If Not BusyFlag Then
                loadassetaccountledger(SelectedTransaction)
            End If
        End If
    End Sub
    Private Sub DataGridViewCategory_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        ' Stops the grid from marking its first row as selected after each bind.
        CategoryGrid.ClearSelection()
    End Sub

    Private Sub DataGridViewCategory_CellMouseEnter(ByVal sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridViewCategory_CellMouseLeave(ByVal sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        ' Before the first click nothing is restyled; after it, every row the pointer leaves stays
        ' white on blue.
        If Flag = False AndAlso e.RowIndex >= 0 Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Looks up the asset by name to fill the header labels and the selected id and name, then
    ''' starts the register load. If no row matches, the previous SelectedAssetAcId is kept and that
    ''' asset's register reloads.
    ''' </summary>
    Private Sub loadassetaccountledger(SelectedAccount As String)
        ' Assigning Nothing to a Decimal sets it to zero.
        openingBalance = Nothing
        dtpAmount = Nothing
        drCrAmount = Nothing
        sqlcs.Open()

        Dim reader As SqlCeDataReader = Nothing
        Try
            Dim selecteditemname As String = "Select * from AssetMaster where AssetName = @Id"
            Dim selecteditemcmd As New SqlCeCommand(selecteditemname, sqlcs)
            selecteditemcmd.Parameters.AddWithValue("Id", SelectedAccount)
            reader = selecteditemcmd.ExecuteReader()
            ' Only the first matching row is used.
            If reader.Read Then
                If reader("AssetName") IsNot DBNull.Value Then
                    AccountIdLabel.Text = "Asset Account : " & reader("AssetName").ToString
                    SelectedAssetAcId = reader("AssetName").ToString
                    SelectedAssetAcName = reader("AssetName").ToString
                End If
                If reader("AssetCode") IsNot DBNull.Value Then
                    AccountNameLabel.Text = "Asset Code  : " & reader("AssetCode").ToString
                Else
                    AccountNameLabel.Text = ""
                End If
            End If
        Finally
            ' The reader and the shared connection are closed even when the query throws, so the
            ' next use of sqlcs finds the connection closed.
            If reader IsNot Nothing Then
                reader.Close()
            End If
            sqlcs.Close()
        End Try
        ' Placeholder shown until the worker completes and the computed total replaces it.
        BalanceLabel.Text = "Net Value : " & Defaults.CurrencySymbol & " " & "0.00"
        Me.Text = "Asset Account - " & SelectedAssetAcId

        RefreshRegister()
    End Sub

    ''' <summary>
    ''' Friend, so other code in the assembly can request a reload. Only one background load runs at
    ''' a time; a request made while busy just shows a message.
    ''' </summary>
    Friend Sub RefreshRegister()
        If SearchWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RegisterGrid.Visible = False
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and touches no controls: it reads SelectedAssetAcId and writes only
    ''' datatx and BusyFlag. The column order TranDate, TranType, RefNo, FullName, PayMode, Amount,
    ''' Id fixes the indexes 1, 5 and 6 used elsewhere. Cancellation is never checked, so a load
    ''' always runs to the end.
    ''' </summary>
    Private Sub BackgroundSearchFile_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        BusyFlag = True
        Dim selectQuery As String = String.Empty
        selectQuery = "SELECT TranDate, TranType, RefNo, FullName, PayMode, Amount, Id from AssetRegister WHERE AssetAcId = @Id ORDER BY TranDate ASC"
        Using sqlconection As SqlCeConnection = New SqlCeConnection(sqlcst)
            Using sqlcmd As SqlCeCommand = New SqlCeCommand(selectQuery, sqlconection)
                sqlcmd.Parameters.AddWithValue("Id", SelectedAssetAcId)
                Using da As SqlCeDataAdapter = New SqlCeDataAdapter(sqlcmd)
                    datatx = New DataTable
                    da.Fill(datatx)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. It either closes a form that was waiting for the load,
    ''' or binds the rows and recomputes the balance.
    ''' </summary>
    Private Sub BackgroundSearchFile_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        BusyFlag = False

        If Exiting = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            ' Close raises FormClosing again; the worker is no longer busy, so this time the form
            ' closes.
            Me.Close()
            Exiting = False
            Return
        End If

        LoadingImage.Visible = False
        If datatx.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RegisterGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RegisterGrid.Visible = True
        End If

        ' The Amount column (index 5) is formatted with the en-IN culture.
        RegisterGrid.Columns(5).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        RegisterGrid.RowTemplate.Height = 30
        ' Binds a copy, so the grid does not hold the table that the next DoWork replaces.
        RegisterGrid.DataSource = datatx.Copy()
        RegisterGrid.ClearSelection()
        RegisterGrid.PerformLayout()
        ' Column 6 is the row Id; it stays in the grid for the click handler but is hidden.
        RegisterGrid.Columns(6).Visible = False

        ' A SUM over a type with no rows returns DBNull, which becomes 0. IIf evaluates both of
        ' its arguments, so each Compute runs twice.
        openingBalance = CDec(IIf(IsDBNull(datatx.Compute("SUM(Amount)", "TranType = 'Opening Balance'")), "0", datatx.Compute("SUM(Amount)", "TranType = 'Opening Balance'")))
        saleProfitAmount = CDec(IIf(IsDBNull(datatx.Compute("SUM(Amount)", "TranType = 'Appreciate'")), "0", datatx.Compute("SUM(Amount)", "TranType = 'Appreciate'")))
        profitloss = CDec(IIf(IsDBNull(datatx.Compute("SUM(Amount)", "TranType = 'Depreciate'")), "0", datatx.Compute("SUM(Amount)", "TranType = 'Depreciate'")))
        dtpAmount = CDec(IIf(IsDBNull(datatx.Compute("SUM(Amount)", "TranType = 'Sale'")), "0", datatx.Compute("SUM(Amount)", "TranType = 'Sale'")))

        ' Book value is opening plus appreciation minus depreciation; for example, 10000 + 2000 -
        ' 3000 = 9000.
        drCrAmount = openingBalance + saleProfitAmount
        drCrAmount = drCrAmount - profitloss
        ' After a sale, both branches give the sale total minus book value: selling the 9000 asset
        ' for 8000 gives -1000, and for 12000 gives 3000. When the Sale total is not above zero,
        ' the book value is kept.
        If dtpAmount > 0 Then
            If drCrAmount > dtpAmount Then
                drCrAmount = dtpAmount - drCrAmount
            Else
                drCrAmount = dtpAmount - drCrAmount
            End If
        End If

        IsSaleTransacted = False

        ' Any Sale row counts as sold, even one with amount 0; in that case the book value appears
        ' under the profit label, for example 9000 shown as Profit on Sale.
        For Each rw As DataRow In datatx.Rows
            If rw.Item("TranType") = "Sale" Then
                IsSaleTransacted = True
            End If
        Next

        If IsSaleTransacted = True Then
            ' A negative result is a loss and is shown as a positive number, so -1000 appears as
            ' Loss on Sale 1,000.00.
            If drCrAmount < 0 Then
                BalanceLabel.Text = "Loss on Sale : " & Defaults.CurrencySymbol & " " & (drCrAmount * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
            Else
                BalanceLabel.Text = "Profit on Sale : " & Defaults.CurrencySymbol & " " & drCrAmount.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
            End If
        Else
            BalanceLabel.Text = "Net Value : " & Defaults.CurrencySymbol & " " & drCrAmount.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub

    ''' <summary>
    ''' Refused once the asset is sold. The dialog gets the asset name as both id and name, and the
    ''' register reloads only when the dialog returns OK.
    ''' </summary>
    Private Sub btnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppreciateLink.LinkClicked
        If IsSaleTransacted = True Then
            MessageBox.Show("This asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim ob As New AppreciateForm With {
            ._assetAccountId = SelectedAssetAcId,
            ._assetAccountName = SelectedAssetAcName
        }
        If ob.ShowDialog() = DialogResult.OK Then
            RefreshRegister()
        End If
    End Sub

    ''' <summary>
    ''' Same sale check and reload-on-OK rule as the appreciate link, for a new depreciation entry.
    ''' </summary>
    Private Sub btndep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepreciateLink.LinkClicked

        If IsSaleTransacted = True Then
            MessageBox.Show("This asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ob As New AssetDepreciateForm With {
            ._assetAccountId = SelectedAssetAcId,
            ._assetAccountName = SelectedAssetAcName
    }
        If ob.ShowDialog() = DialogResult.OK Then
            RefreshRegister()
        End If
    End Sub
    ''' <summary>
    ''' A second sale is refused; after a sale is saved, the reload sets IsSaleTransacted and locks
    ''' the other links.
    ''' </summary>
    Private Sub btnsell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellLink.LinkClicked

        If IsSaleTransacted = True Then
            MessageBox.Show("This asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ob As New AssetSaleForm With {
            ._assetAccountId = SelectedAssetAcId,
            ._assetAccountName = SelectedAssetAcName
    }
        If ob.ShowDialog() = DialogResult.OK Then
            RefreshRegister()
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked row's Id (hidden column 6) and TranType (column 1) for the menu handlers.
    ''' Clicks on column 0 store them too but open no menu.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles RegisterGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The menu position is the screen pointer position shifted by the form's location and
            ' by fixed offsets.
            Dim CellLocation As New Point(MousePosition.X - Location.X - 5,
        MousePosition.Y - Location.Y - 23)
            Dim locationLocation As New Point(CellLocation.X, CellLocation.Y)
            SelectedTransactionRefID = RegisterGrid.Rows(e.RowIndex).Cells(6).Value.ToString
            SelectedTransactionName = RegisterGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            If e.ColumnIndex <> 0 Then
                ContextMenu.Show(Me, locationLocation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog for the clicked row's TranType and passes that row's Id. Opening Balance
    ''' rows are refused, Appreciate and Depreciate rows are refused after a sale, and a Sale row
    ''' can always be opened. Any other TranType does nothing.
    ''' </summary>
    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        Select Case SelectedTransactionName
            Case "Opening Balance"
                MessageBox.Show("This transaction cannot be edited!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Case "Appreciate"
                If IsSaleTransacted Then
                    MessageBox.Show("This transaction cannot be edited as asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                Dim ob As New AppreciateForm With {
            ._assetAccountId = SelectedAssetAcId,
            ._assetId = SelectedTransactionRefID,
             ._assetAccountName = SelectedAssetAcName
    }
                If ob.ShowDialog() = DialogResult.OK Then
                    RefreshRegister()
                End If
            Case "Depreciate"
                If IsSaleTransacted Then
                    MessageBox.Show("This transaction cannot be edited as asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                Dim ob As New AssetDepreciateForm With {
                ._assetAccountId = SelectedAssetAcId,
                ._assetRegisterId = SelectedTransactionRefID,
                 ._assetAccountName = SelectedAssetAcName
    }
                If ob.ShowDialog() = DialogResult.OK Then
                    RefreshRegister()
                End If
            Case "Sale"
                Dim ob As New AssetSaleForm With {
        ._assetAccountId = SelectedAssetAcId,
       ._recordId = SelectedTransactionRefID,
        ._assetAccountName = SelectedAssetAcName
    }
                If ob.ShowDialog() = DialogResult.OK Then
                    RefreshRegister()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks run in this order: the row's type, Delete rights, a confirmation that defaults to No,
    ''' then a passcode when ApprovalCode is set. Sale rows and any unlisted type fall through to
    ''' deletion; deleting the Sale row clears IsSaleTransacted on the next reload.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        Select Case SelectedTransactionName
            Case "Opening Balance"
                MessageBox.Show("This transaction cannot be edited!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            Case "Appreciate"
                If IsSaleTransacted Then
                    MessageBox.Show("This transaction cannot be deleted as asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Case "Depreciate"
                If IsSaleTransacted Then
                    MessageBox.Show("This transaction cannot be deleted as asset is already sold!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Case "Sale"
        End Select

        If Not UserRights.IsAllowed("asset_account", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected '{0}' transaction of this asset?" & Environment.NewLine &
                                         Environment.NewLine & "Warning : You won't be able to undo this change.", SelectedTransactionName), "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' OrElse means an empty ApprovalCode skips PasscodeForm; otherwise deletion goes ahead
        ' only when that dialog returns OK.
        If My.Forms.DashboardForm.ApprovalCode = "" OrElse New PasscodeForm().ShowDialog = DialogResult.OK Then
            Dim deleteQuery As String = String.Empty
            deleteQuery = "Delete From AssetRegister WHERE Id = @Id"

            Using sqlconection As SqlCeConnection = New SqlCeConnection(sqlcst)
                sqlconection.Open()
                ' The single delete runs in a transaction so that a failure can be rolled back.
                Dim tx As SqlCeTransaction = sqlconection.BeginTransaction()
                Using cmd As New SqlCeCommand()
                    With cmd
                        .Transaction = tx
                        .Connection = sqlconection
                        .CommandType = CommandType.Text
                        .CommandText = deleteQuery
                        .Parameters.AddWithValue("@Id", SelectedTransactionRefID)
                        Try
                            .ExecuteNonQuery()
                            ' CommitMode.Immediate flushes the change to the database file before
                            ' the call returns.
                            tx.Commit(CommitMode.Immediate)
                            sqlconection.Close()
                            MessageBox.Show(String.Format("Selected '{0}' Transaction Deleted Successfully!!", SelectedTransactionName),
                                            "Success",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Selected '{0}' tranaction deleted successfully", SelectedTransactionName), "User", "Asset Item Delete")
                            RefreshRegister()
                        Catch ex As Exception
                            Try
                                tx.Rollback()
                            Catch ex2 As Exception
                                ' When the rollback also fails, only the rollback error's first
                                ' 250 characters are logged, and the method returns before the
                                ' original error is logged.
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Asset Item Delete RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Logs the first 250 characters of the error text.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Asset Item Delete")
                        End Try
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Deletes the asset's master row and every register row whose AssetAcId holds its name, in one
    ''' transaction on the shared connection, after the rights, confirmation and optional passcode
    ''' checks. If either statement fails, both are rolled back, the connection is closed and the
    ''' method returns.
    ''' </summary>
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If Not UserRights.IsAllowed("asset_account", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete asset '{0}' and it all entries" & Environment.NewLine &
                                         Environment.NewLine & "Warning : You won't be able to undo this change.", SelectedAssetAcName), "User Confirmation",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode = "" OrElse New PasscodeForm().ShowDialog = DialogResult.OK Then
            sqlcs.Open()
            Dim tx As SqlCeTransaction = sqlcs.BeginTransaction()
            Dim strSQL As String = String.Empty

            strSQL = "Delete from AssetMaster WHERE AssetName = @Id"

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = tx
                    .Connection = sqlcs
                    .CommandType = CommandType.Text
                    .CommandText = strSQL
                    .Parameters.AddWithValue("@Id", SelectedAssetAcId)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex2 As Exception
                            If sqlcs.State = ConnectionState.Open Then sqlcs.Close()
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "ADel 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlcs.State = ConnectionState.Open Then
                            sqlcs.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "ADel 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Runs in the same transaction, so the master delete is undone if this one fails.
            strSQL = "Delete from AssetRegister WHERE AssetAcId = @Id"

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = tx
                    .Connection = sqlcs
                    .CommandType = CommandType.Text
                    .CommandText = strSQL
                    .Parameters.AddWithValue("@Id", SelectedAssetAcId)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex2 As Exception
                            If sqlcs.State = ConnectionState.Open Then sqlcs.Close()
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "ADel 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlcs.State = ConnectionState.Open Then
                            sqlcs.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "ADel 2 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Reached only when both deletes succeeded.
            tx.Commit(CommitMode.Immediate)
            If sqlcs.State = ConnectionState.Open Then
                sqlcs.Close()
            End If
            MessageBox.Show(String.Format("Asset Account '{0}' Deleted Successfully!!", SelectedAssetAcName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Flag set to True makes the reload highlight and open the first remaining asset; when
            ' none remain, the empty-state label appears instead.
            Flag = True
            loadassetaccountlist()
        End If
    End Sub

    Private Sub btnreminder_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        Dim reminderpopup As New ReminderForm
        reminderpopup.ShowDialog()
    End Sub
    Private Sub btncalc_Click(sender As Object, e As EventArgs) Handles CalcButton.Click

        ' Starts the calculator as a separate process; the form does not wait for it.
        Diagnostics.Process.Start("calc.exe")
    End Sub

    ''' <summary>
    ''' A close requested while a load runs is cancelled and the form disabled; the completion
    ''' handler then sees Exiting and closes the form. When no load is running, the form closes at
    ''' once.
    ''' </summary>
    Private Sub frmmanageassetaccounts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Exiting = True

        If SearchWorker.IsBusy Then
            SearchWorker.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If

    End Sub

End Class
