' Lets the user choose a destination table to swap the current table to. The caller sets
' _fromTableName, _fromTableId and _useDarkTheme before showing the form. On load it lists every
' non-deleted table other than the source that has no row in RestroTableStatus. If the user
' confirms, the form closes with OK and leaves the choice in _toTableName and _toTableId for the
' caller. Escape, or having no free table, sets Cancel instead.
Imports System.Data.SqlServerCe

Public Class TableSwapForm
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim connection As SqlCeConnection = New SqlCeConnection(connectionString)
    Dim dtSwapList As New DataTable
    ''' <summary>
    ''' The _from fields and the theme flag are inputs from the caller, and the _to fields are
    ''' outputs.
    ''' </summary>
    Friend _fromTableName As String = String.Empty
    Friend _fromTableId As String = String.Empty
    Friend _toTableName As String = String.Empty
    Friend _toTableId As String = String.Empty
    Friend _useDarkTheme As Boolean = False

    Private Sub frmtable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        FromTableLabel.Text = _fromTableName

        CreateDataTable()
        FillTables()
        If _useDarkTheme Then
            Me.BackColor = Color.DarkGray
            SwapButton.BackColor = Color.FromArgb(8, 53, 81)
        End If
    End Sub
    ''' <summary>
    ''' The column order matches the query, so FillTables can add rows positionally.
    ''' </summary>
    Private Sub CreateDataTable()
        dtSwapList.Columns.Add("Id", GetType(Integer))
        dtSwapList.Columns.Add("TableName", GetType(String))
    End Sub

    Private Sub FillTables()
        Dim QueryString As String = String.Empty
        QueryString = "SELECT Id, TableName FROM TableMaster WHERE Deleted = 0 and Not Id = @TableId ORDER BY Id ASC"
        Dim dt As New DataTable
        Using cn As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(QueryString, cn)
                cmd.Parameters.AddWithValue("TableId", _fromTableId)
                Using adp As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    adp.Fill(dt)
                End Using
            End Using
        End Using
        ' One open connection serves every per-table lookup. A table is kept only when its lookup
        ' returns no row. For example, if tables 1, 2 and 3 come back and table 2 has a status
        ' row, the list holds 1 and 3.
        connection.Open()
        For Each dr As DataRow In dt.Rows
            QueryString = "Select Id from RestroTableStatus WHERE TableId = @TableId"
            Dim ComandRunning As New SqlCeCommand(QueryString, connection)
            ComandRunning.Parameters.AddWithValue("TableId", dr("Id"))
            Dim readeRunning As SqlCeDataReader = ComandRunning.ExecuteReader
            If Not readeRunning.Read() Then
                dtSwapList.Rows.Add(dr("Id"), dr("TableName"))
            End If
            readeRunning.Close()
        Next
        connection.Close()
        ' The combo box stays unbound when nothing is free, and the dialog result is Cancel.
        If dtSwapList.Rows.Count <= 0 Then
            MessageBox.Show("No table available for swapping!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        TableComboBox.DataSource = dtSwapList
        TableComboBox.ValueMember = "Id"
        TableComboBox.DisplayMember = "TableName"
        ' Preselecting the first row keeps SelectedItem set when Swap is clicked.
        TableComboBox.SelectedIndex = 0
    End Sub

    Private Sub frmtableswap_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SwapButton.Click
        ' The items are DataRowViews because the DataSource is a DataTable.
        _toTableName = DirectCast((TableComboBox.SelectedItem), DataRowView).Item("TableName")
        _toTableId = TableComboBox.SelectedValue
        ' When ConfirmActions is off, the prompt is skipped. Answering No keeps the form open,
        ' with the _to fields already updated.
        If Not My.Forms.DashboardForm.ConfirmActions Then GoTo Skip
        If MessageBox.Show("Are you sure to swap table '" & _fromTableName & "' to '" & _toTableName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
Skip:
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
