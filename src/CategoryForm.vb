' Adds or edits one row of OnlineStoreCategories, which can be a sub-category of another row. On
' load, every non-deleted category is read into lookuptbl and turned into display paths in dtbl,
' and dtbl feeds the parent lookup editor. If the caller set CategoryId before showing the form,
' that row's values then fill the fields. On save, the name and parent are checked and
' confirmation may be asked; then an INSERT (empty CategoryId) or UPDATE runs in a transaction and
' the form closes with DialogResult.OK. The form height switches between 175 and 238 to hide or
' show the parent panel.
Imports System.Data.SqlServerCe

Public Class CategoryForm

    Dim connString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only LoadCategoryDetails uses this shared connection; the other methods open their own
    ''' connection from connString.
    ''' </summary>
    Dim conn As SqlCeConnection = New SqlCeConnection(connString)
    ''' <summary>
    ''' Rows of Id and display path bound to ParentCategoryEdit, starting with a placeholder row
    ''' whose Id is 0.
    ''' </summary>
    Dim dtbl As New DataTable
    ''' <summary>
    ''' Raw category rows as read from the database; ItemCount is always filled with an empty string
    ''' here.
    ''' </summary>
    Dim lookuptbl As New DataTable
    Dim categoryAvailable As Boolean = False

    ''' <summary>
    ''' Empty means a new category; any other value is the Id to edit. It must be set before the
    ''' form loads, because Load reads it.
    ''' </summary>
    Friend CategoryId As String = String.Empty
    Private Sub frmstoreaddcategory_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The columns must exist before LoadAllCategories adds rows to both tables.
        CreateCategoryTable()
        LoadAllCategories()

        ' Starts collapsed. If LoadCategoryDetails ticks SubCategoryCheckBox, its CheckedChanged
        ' handler shows the panel and grows the form.
        ParentPanel.Visible = False
        Me.Height = 175

        ' Runs after the lookup is bound, so setting EditValue to the stored ParentId can show
        ' that row's path.
        If CategoryId <> String.Empty Then LoadCategoryDetails(CategoryId)

    End Sub

    Private Sub CreateCategoryTable()

        lookuptbl.Columns.Add("Id", GetType(Integer))
        lookuptbl.Columns.Add("Category", GetType(String))
        lookuptbl.Columns.Add("ParentId", GetType(Integer))
        lookuptbl.Columns.Add("ItemCount", GetType(String))

        dtbl.Columns.Add("Id", GetType(Integer))
        dtbl.Columns.Add("Category", GetType(String))

    End Sub

    ''' <summary>
    ''' A NULL Enabled value counts as enabled. If no row matches, the fields keep their defaults,
    ''' but the title is still set from the textbox.
    ''' </summary>
    Private Sub LoadCategoryDetails(ByVal sCatId As String)

        conn.Open()

        Dim sSql As String = "Select Category, ParentId, Enabled from OnlineStoreCategories where Id = @Id"
        Dim sCmd As New SqlCeCommand(sSql, conn)
        sCmd.Parameters.AddWithValue("@Id", sCatId)

        Dim sReader As SqlCeDataReader = sCmd.ExecuteReader
        If sReader.Read Then
            If sReader("Category") IsNot DBNull.Value Then CategoryTextBox.Text = sReader("Category").ToString
            If sReader("Enabled") IsNot DBNull.Value Then
                If CBool(sReader("Enabled")) Then
                    EnabledCheckBox.Checked = True
                Else
                    EnabledCheckBox.Checked = False
                End If
            Else
                EnabledCheckBox.Checked = True
            End If
            If sReader("ParentId") IsNot DBNull.Value Then
                SubCategoryCheckBox.Checked = True
                ParentCategoryEdit.EditValue = sReader("ParentId")
            Else
                Me.Height = 175
            End If
        End If
        sReader.Close()

        conn.Close()

        CategoryTextBox.Focus()

        Me.Text = CategoryTextBox.Text & " - Category"

    End Sub

    ''' <summary>
    ''' lookuptbl is appended to here and not cleared, so it is filled once per Load.
    ''' </summary>
    Private Sub LoadAllCategories()


        Dim dt As New DataTable
        Using con = New SqlCeConnection(connString)
            Using cmd = New SqlCeCommand("SELECT * from OnlineStoreCategories WHERE Deleted = 0 Order By Id ASC", con)
                Using da = New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using

        ' With no rows, CreateCategoryNames is not called and the parent editor gets no data
        ' source.
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                lookuptbl.Rows.Add(row("Id"), row("Category").ToString, row("ParentId"), "")
            Next
            CreateCategoryNames(lookuptbl)
            categoryAvailable = True
        Else
            categoryAvailable = False
        End If

    End Sub

    ''' <summary>
    ''' Each name is shown with at most two ancestors, found by comparing Id strings across the
    ''' whole table. For example, Id 7 "Shirts" has ParentId 3 "Men", and "Men" has ParentId 1
    ''' "Clothing", so the row shows "Clothing &gt; Men &gt; Shirts". Ancestors above the
    ''' grandparent are not shown.
    ''' </summary>
    Private Sub CreateCategoryNames(dt As DataTable)
        dtbl.Clear()
        dtbl.AcceptChanges()
        Dim upperParentId As String = String.Empty
        Dim upperChild As String = String.Empty
        Dim selfCategoryName As String = String.Empty
        Dim li1chilCategoryName As String = String.Empty
        Dim li2chilCategoryName As String = String.Empty

        ' SaveButton rejects this Id 0 row as a parent.
        dtbl.Rows.Add(0, "Select")

        For Each row As DataRow In dt.Rows
            upperParentId = String.Empty
            upperChild = String.Empty
            selfCategoryName = String.Empty
            li1chilCategoryName = String.Empty
            li2chilCategoryName = String.Empty

            upperParentId = row("Id").ToString
            upperChild = row("Category").ToString

            ' If ParentId points at a row missing from the table, such as a deleted one,
            ' selfCategoryName stays empty and only the row's own name is shown.
            If row("ParentId") IsNot DBNull.Value Then
                For Each lvl2 As DataRow In dt.Rows
                    If lvl2("Id").ToString = row("ParentId").ToString Then

                        selfCategoryName = lvl2("Category").ToString

                        If lvl2("ParentId") IsNot DBNull.Value Then
                            For Each lvl3 As DataRow In dt.Rows
                                If lvl3("Id").ToString = lvl2("ParentId").ToString Then
                                    li2chilCategoryName = lvl3("Category").ToString
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            li1chilCategoryName = upperChild
            If selfCategoryName <> String.Empty Then
                li1chilCategoryName = selfCategoryName & " > " & li1chilCategoryName
                ' The grandparent is added only when a parent was found, because it sits inside
                ' the parent check.
                If li2chilCategoryName <> String.Empty Then
                    li1chilCategoryName = li2chilCategoryName & " > " & li1chilCategoryName
                End If
            End If

            ' The Id is held as a string, and the DataTable converts it to the Integer column
            ' type.
            dtbl.Rows.Add(upperParentId, li1chilCategoryName)
        Next

        ParentCategoryEdit.Properties.DataSource = dtbl
        ' With Id as the value member, EditValue holds the chosen row's Id, which SaveButton_Click
        ' reads as the parent.
        ParentCategoryEdit.Properties.ValueMember = "Id"
        ParentCategoryEdit.Properties.DisplayMember = "Category"
        ParentCategoryEdit.Properties.ShowHeader = False
        ParentCategoryEdit.Properties.ImmediatePopup = True
        ParentCategoryEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard

    End Sub

    Private Sub SubCategoryCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SubCategoryCheckBox.CheckedChanged

        If SubCategoryCheckBox.Checked = True Then
            ParentPanel.Visible = True
            Me.Height = 238
        Else
            Me.Height = 175
            ParentPanel.Visible = False
        End If

    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' The name is trimmed before it is checked, so a name of only spaces is rejected as empty.
        Dim category As String = AppUtilities.ToTitleCase(Trim(CategoryTextBox.Text))
        Dim parentId As String = String.Empty

        If category = "" Then
            MessageBox.Show("Category name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CategoryTextBox.Focus()
            Exit Sub
        End If

        ' When the box is unticked, parentId stays empty and is saved as NULL, so an update also
        ' removes any existing parent.
        If SubCategoryCheckBox.Checked = True Then
            parentId = CStr(ParentCategoryEdit.EditValue)
            ' "0" is the placeholder "Select" row added in CreateCategoryNames.
            If parentId = "" OrElse parentId = "0" Then
                MessageBox.Show("Select parent category in case you are adding sub category!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ParentCategoryEdit.Focus()
                Exit Sub
            End If
        End If

        If CategoryId = String.Empty Then
            ' The prompt appears only when DashboardForm.ConfirmActions is set. Answering No
            ' leaves before any database work.
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show(String.Format("Are you sure to save category '{0}'?", category), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        Else
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show(String.Format("Are you sure to update category '{0}'?", category), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If

        Dim strsql As String = String.Empty

        If CategoryId = String.Empty Then
            strsql &= "INSERT INTO OnlineStoreCategories (Category, ParentId, Sync, Deleted, Enabled) "
            strsql &= "VALUES (@Category, @ParentId, @Sync, @Deleted, @Enabled)"
        Else
            strsql = "Update OnlineStoreCategories set Category = @Category, ParentId = @ParentId, Sync = @Sync, Deleted = @Deleted, Enabled = @Enabled where Id = @Id"
        End If

        Using Scon As New SqlCeConnection(connString)

            Scon.Open()
            Dim Sdbtransaction As SqlCeTransaction = Scon.BeginTransaction()

            Using Scmd As New SqlCeCommand()

                With Scmd

                    .Transaction = Sdbtransaction
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = strsql

                    .Parameters.AddWithValue("@Category", category)
                    If parentId = String.Empty Then
                        .Parameters.AddWithValue("@ParentId", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ParentId", parentId)
                    End If
                    ' Every save marks the row for sync and sets Deleted to false.
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@Deleted", False)
                    If EnabledCheckBox.Checked Then
                        .Parameters.AddWithValue("@Enabled", True)
                    Else
                        .Parameters.AddWithValue("@Enabled", False)
                    End If
                    ' The same parameters serve both statements; the INSERT has no @Id in its
                    ' text.
                    .Parameters.AddWithValue("@Id", CategoryId)

                End With

                Try

                    Scmd.ExecuteNonQuery()
                    ' CommitMode.Immediate writes the committed change to the database file at
                    ' once.
                    Sdbtransaction.Commit(CommitMode.Immediate)
                    Scon.Close()

                    MessageBox.Show(String.Format("Category '{0}' Saved Successfully!!", category), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                Catch ex As Exception

                    Try
                        ' If the rollback itself fails, only the rollback error is logged, and the
                        ' method exits without logging the original exception.
                        Sdbtransaction.Rollback()
                    Catch ex_Ret As Exception
                        DatabaseLogging.LogEvent(ex_Ret.ToString.Substring(0, 250), "Error", "Store Cat Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If conn.State = ConnectionState.Open Then conn.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim reson As String = ex.ToString
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(reson.Substring(0, 250), "Error", "Store Cat Save")

                End Try

            End Using
        End Using


    End Sub

    ''' <summary>
    ''' The form is disposed as it closes, so each add or edit needs a new instance with CategoryId
    ''' set before it is shown.
    ''' </summary>
    Private Sub frmstoreaddcategory_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub
End Class
