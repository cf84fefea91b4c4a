' Edits one discount scheme record in a SQL Server Compact database and shows the items mapped to
' it. On load the form takes a scheme id handed over through the dashboard's DocumentNumber. An
' empty id means a new scheme, so the mapped-items tab is removed until the first save. Saving
' checks rights and required fields, checks the name is unique for new schemes, then inserts or
' updates inside a transaction; after an insert the new identity goes into DiscountSchemeId, so
' later saves become updates and the item buttons act on the new record. The mapped-items grid
' reloads when its tab is entered, when a child dialog returns OK and after clearing, and closing
' reports the outcome to the search form when it owns this form.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class AddDiscountSchemeForm

    ''' <summary>
    ''' Connection string shared by the form-level connection below and by the separate connection
    ''' LoadMappedItems opens for itself.
    ''' </summary>
    Private ConDbConnection As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Opened and closed again by each method that uses it. An ADO.NET connection cannot be opened
    ''' while it is already open, so SchemeNameExists must close it before SaveButton_Click opens it
    ''' for the transaction.
    ''' </summary>
    Private myConnection As New SqlCeConnection(ConDbConnection)
    ''' <summary>
    ''' Empty while the scheme is new. It is filled from the dashboard on load or from the identity
    ''' after the first insert, and it decides insert versus update, which right (Add or Update) is
    ''' checked, and which mapped items are read or cleared.
    ''' </summary>
    Private DiscountSchemeId As String = String.Empty
    ''' <summary>
    ''' Name as loaded or as first saved, used for the window title and for the message sent to the
    ''' search form on closing.
    ''' </summary>
    Private OldSchemeName As String = String.Empty
    ''' <summary>
    ''' Set after a successful insert and read in the Closing handler together with IsRecordUpdated
    ''' to pick the message for the search form.
    ''' </summary>
    Private IsRecordSaved As Boolean = False
    Private IsRecordUpdated As Boolean = False
    Private UpdatedSchemeName As String = String.Empty
    Private isupdated As Boolean = False

    ''' <summary>
    ''' The dashboard's DocumentNumber is a one-shot handoff: it is read once and cleared, so the
    ''' next form opened does not start in edit mode on the same id.
    ''' </summary>
    Private Sub AddDiscountSchemeForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Suspends layout so the many control changes below, including those made by the
        ' type-change handler, cause one layout pass instead of many.
        Me.SuspendLayout()

        ValueSignLabel.Text = Defaults.CurrencySymbol

        ' Setting SelectedIndex raises DiscountTypeCombo_SelectedIndexChanged, so the field layout
        ' for the first type is in place before any stored values are loaded over it.
        DiscountTypeCombo.SelectedIndex = 0
        QtySymbolCombo.SelectedIndex = 0
        ApplyToCombo.SelectedIndex = 0
        StartDatePicker.Value = Now.Date
        ' New schemes default to running from today to 30 days later; LoadDiscountSchemeDetails
        ' overwrites both dates when the stored values are not null.
        EndDatePicker.Value = Now.Date.AddDays(30)

        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            HideSchemeItemstab()
        Else
            DiscountSchemeId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            LoadDiscountSchemeDetails(DiscountSchemeId)
        End If

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The items tab is removed for a new scheme because mappings need a saved scheme id to hang
    ''' on.
    ''' </summary>
    Private Sub HideSchemeItemstab()
        MainTabControl.TabPages.Remove(MappedItemsTab)
    End Sub

    ''' <summary>
    ''' Called only after the first insert, when the tab had been removed on load, so the tab is
    ''' added back once.
    ''' </summary>
    Private Sub ShowSchemeItemstab()
        MainTabControl.TabPages.Add(MappedItemsTab)
    End Sub

    ''' <summary>
    ''' Rearranges the entry fields for each of the three types compared by text. Percent hides the
    ''' currency label and shifts the value box left and wider to take its place. Amount shows the
    ''' currency label with a narrower box. Buy X Get X Free disables the value box, enables free
    ''' quantity, hides the quantity symbol and widens the quantity box to fill the symbol's space.
    ''' Any other item leaves the layout unchanged.
    ''' </summary>
    Private Sub DiscountTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DiscountTypeCombo.SelectedIndexChanged
        If DiscountTypeCombo.SelectedItem = "Percent" Then
            FreeQtyTextBox.Enabled = False
            ValueSignLabel.Visible = False
            PercentLabel.Visible = True
            ValueTextBox.Width = 244
            ValueTextBox.Enabled = True
            ValueTextBox.Location = New System.Drawing.Point(195, 269)
            ValueTextLabel.Text = "Percent"
            FreeQtyStarLabel.Visible = False
            ValueStarLabel.Visible = True
            QtySymbolCombo.Enabled = True
            QtySymbolCombo.Visible = True
            QtyTextBox.Location = New System.Drawing.Point(308, 191)
            QtyTextBox.Width = 131
        ElseIf DiscountTypeCombo.SelectedItem = "Amount" Then
            FreeQtyTextBox.Enabled = False
            ValueSignLabel.Visible = True
            PercentLabel.Visible = False
            ValueTextBox.Width = 214
            ValueTextBox.Enabled = True
            ValueTextBox.Location = New System.Drawing.Point(225, 269)
            ValueTextLabel.Text = "Amount"
            FreeQtyStarLabel.Visible = False
            ValueStarLabel.Visible = True
            QtySymbolCombo.Enabled = True
            QtySymbolCombo.Visible = True
            QtyTextBox.Location = New System.Drawing.Point(308, 191)
            QtyTextBox.Width = 131
        ElseIf DiscountTypeCombo.SelectedItem = "Buy X Get X Free" Then
            FreeQtyTextBox.Enabled = True
            ValueSignLabel.Visible = True
            PercentLabel.Visible = False
            ValueTextBox.Enabled = False
            ValueTextBox.Width = 214
            ValueTextBox.Location = New System.Drawing.Point(225, 269)
            ValueTextLabel.Text = "Amount"
            FreeQtyStarLabel.Visible = True
            ValueStarLabel.Visible = False
            QtySymbolCombo.Enabled = False
            QtySymbolCombo.Visible = False
            QtyTextBox.Location = New System.Drawing.Point(195, 191)
            QtyTextBox.Width = 244
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: edition and plan gates, user rights, required fields,
    ''' confirmation, name uniqueness for new schemes only, then the transactional write. Any
    ''' failing step exits before the connection is opened.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Blocks saving under the plan setting where ShowIrn is on and ShowCess is off.
        If Defaults.ShowIrn AndAlso Defaults.ShowCess = False Then
            MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A new scheme needs the Add right and an existing one needs the Update right on the same
        ' master.
        If DiscountSchemeId = String.Empty Then
            If Not UserRights.IsAllowed("discount_schemes_master", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If Not UserRights.IsAllowed("discount_schemes_master", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Tracks both whether any field is empty and whether focus has already been placed, so
        ' every empty field gets its error icon but focus lands on the first one in the order
        ' Name, Qty, then Free Qty or Value. For example, with Name filled and both Qty and Value
        ' empty, both icons show and focus goes to Qty.
        Dim FoundRequiredFields As Boolean = False

        If Trim(NameTextBox.Text) = "" Then
            FoundRequiredFields = True
            NameErrorIcon.Visible = True
            NameTextBox.Focus()
        Else
            NameErrorIcon.Visible = False
        End If

        If Trim(QtyTextBox.Text) = "" Then
            If FoundRequiredFields = False Then
                QtyTextBox.Focus()
                FoundRequiredFields = True
            End If

            QtyErrorIcon.Visible = True
        Else
            QtyErrorIcon.Visible = False
        End If

        ' Only one of the pair is required, matching the field that the type handler leaves
        ' enabled.
        If DiscountTypeCombo.SelectedItem = "Buy X Get X Free" Then
            If Trim(FreeQtyTextBox.Text) = "" Then
                If FoundRequiredFields = False Then
                    FreeQtyTextBox.Focus()
                    FoundRequiredFields = True
                End If

                FreeQtyErrorIcon.Visible = True
            Else
                FreeQtyErrorIcon.Visible = False
            End If
        Else
            If Trim(ValueTextBox.Text) = "" Then
                If FoundRequiredFields = False Then
                    ValueTextBox.Focus()
                    FoundRequiredFields = True
                End If

                ValueErrorIcon.Visible = True
            Else
                ValueErrorIcon.Visible = False
            End If
        End If

        If FoundRequiredFields = True Then
            ' When confirmations are off, the missing fields are signalled only by the error
            ' icons.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Exit Sub
        End If

        If DiscountSchemeId = String.Empty Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save discount scheme '" & Trim(NameTextBox.Text) & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        Else
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update discount scheme '" & Trim(NameTextBox.Text) & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        End If

        Dim SchemeName As String = Trim(NameTextBox.Text)
        Dim SchemeType As String = DiscountTypeCombo.SelectedItem
        Dim QtySymbol As String = String.Empty
        Dim Qty As String = Trim(QtyTextBox.Text)
        Dim FreeQty As String = String.Empty
        Dim DiscountValue As String = String.Empty
        Dim ApplyTo As String = ApplyToCombo.SelectedItem
        Dim Remarks As String = Trim(RemarksTextBox.Text)
        Dim LastInsertedId As Integer
        Dim query As String = String.Empty

        ' Only new schemes are checked, since the name box is disabled once a scheme is loaded or
        ' saved and cannot be renamed here.
        If DiscountSchemeId = String.Empty Then
            If SchemeNameExists(SchemeName) = True Then
                MessageBox.Show("Discount scheme name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                NameTextBox.Focus()
                Exit Sub
            End If
        End If

        ' Index 0 is stored as "=" and every other index as ">"; LoadDiscountSchemeDetails maps
        ' these back, and any other stored symbol returns to index 0.
        If QtySymbolCombo.SelectedIndex = 0 Then
            QtySymbol = "="
        Else
            QtySymbol = ">"
        End If

        ' The field not used by the chosen type is saved as an empty string, so Buy X Get X Free
        ' rows carry an empty DiscountValue and the other types an empty FreeQty.
        If DiscountTypeCombo.SelectedItem = "Buy X Get X Free" Then
            FreeQty = Trim(FreeQtyTextBox.Text)
        Else
            DiscountValue = Trim(ValueTextBox.Text)
        End If

        myConnection.Open()
        Dim myTrans As SqlCeTransaction = myConnection.BeginTransaction
        If DiscountSchemeId <> String.Empty Then
            ' The update leaves TranDate and the Created columns untouched; the same @CreatedBy
            ' and @CreatedOn values fill UpdatedBy and UpdatedOn.
            query &= "Update DiscountSchemes set StartDate = @StartDate, EndDate = @EndDate, SchemeType = @SchemeType, SchemeName = @SchemeName, QtySymbol = @QtySymbol, Qty = @Qty, FreeQty = @FreeQty, DiscountValue = @DiscountValue, ApplyTo = @ApplyTo, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        Else
            query &= "INSERT INTO DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName, QtySymbol, Qty, FreeQty, DiscountValue, ApplyTo, Remarks, CreatedBy, CreatedOn) "
            query &= "VALUES (@TranDate, @StartDate, @EndDate, @SchemeType, @SchemeName, @QtySymbol, @Qty, @FreeQty, @DiscountValue, @ApplyTo, @Remarks, @CreatedBy, @CreatedOn)"
        End If

        Using myCommand = New SqlCeCommand
            myCommand.Transaction = myTrans
            myCommand.Connection = myConnection
            myCommand.CommandType = CommandType.Text
            myCommand.CommandText = query
            With myCommand
                ' Every parameter is added for both statements, so the list does not depend on
                ' which query was built; @Id stays empty for an insert.
                .Parameters.AddWithValue("@Id", DiscountSchemeId)
                ' TranDate and the scheme dates keep only the date part, while CreatedOn at the
                ' end of the list keeps the current time as well.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.Add("@StartDate", SqlDbType.DateTime).Value = StartDatePicker.Value.Date
                .Parameters.Add("@EndDate", SqlDbType.DateTime).Value = EndDatePicker.Value.Date
                .Parameters.AddWithValue("@SchemeType", SchemeType)
                .Parameters.AddWithValue("@SchemeName", SchemeName)
                .Parameters.AddWithValue("@QtySymbol", QtySymbol)
                .Parameters.AddWithValue("@Qty", Qty)
                .Parameters.AddWithValue("@FreeQty", FreeQty)
                .Parameters.AddWithValue("@DiscountValue", DiscountValue)
                .Parameters.AddWithValue("@ApplyTo", ApplyTo)
                .Parameters.AddWithValue("@Remarks", Remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    myCommand.ExecuteNonQuery()

                    If DiscountSchemeId <> String.Empty Then
                        LastInsertedId = CInt(DiscountSchemeId)
                    Else
                        ' Runs on the same connection and transaction straight after the INSERT,
                        ' so it returns the identity that insert generated.
                        myCommand.CommandText = "Select @@IDENTITY"
                        LastInsertedId = Convert.ToInt32(myCommand.ExecuteScalar())
                    End If
                Catch ex As Exception
                    ' On failure the transaction is rolled back and the error logged. If the
                    ' rollback itself fails, the rollback error is logged in place of the original
                    ' and the method leaves at once.
                    Try
                        myTrans.Rollback()
                    Catch ex2 As Exception
                        If myConnection.State = ConnectionState.Open Then myConnection.Close()
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Disc Sch Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If myConnection.State = ConnectionState.Open Then myConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Disc Sch Save 1")
                    Exit Sub
                End Try
            End With
        End Using
        ' Reached only when no exception was caught. Immediate commit mode flushes the change to
        ' the database file at once instead of deferring the write.
        myTrans.Commit(CommitMode.Immediate)

        If myConnection.State = ConnectionState.Open Then myConnection.Close()

        ' After the first insert the new id is kept so the next click runs an UPDATE, the items
        ' tab appears, and the name box is locked so later saves never need the uniqueness check.
        If DiscountSchemeId = String.Empty Then
            DiscountSchemeId = CStr(LastInsertedId)
            IsRecordSaved = True
            ShowSchemeItemstab()
            OldSchemeName = Trim(NameTextBox.Text)
            Me.Text = OldSchemeName & " - Discount Scheme"
            NameTextBox.Enabled = False
            MessageBox.Show("'" & SchemeName & "' Discount Scheme Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent("'" & SchemeName & "' discount scheme saved successfully", "User", "Disc Scheme Save")
        Else
            IsRecordUpdated = True
            MessageBox.Show("'" & SchemeName & "' Discount Scheme Updated Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent("'" & SchemeName & "' discount scheme updated successfully", "User", "Disc Scheme Save")
        End If
    End Sub

    ''' <summary>
    ''' Reads only rows not marked deleted. If no row matches, the controls keep their load
    ''' defaults, and any column that is null leaves its control unchanged.
    ''' </summary>
    Private Sub LoadDiscountSchemeDetails(SchemeId As String)
        myConnection.Open()
        Dim query As String = "Select * from DiscountSchemes where Deleted = 0 and Id = @Id"
        Dim myCommand As SqlCeCommand = New SqlCeCommand(query, myConnection)
        myCommand.Parameters.AddWithValue("@Id", SchemeId)
        Dim myDataReader As SqlCeDataReader = myCommand.ExecuteReader()
        If myDataReader.Read() Then
            If myDataReader.Item("StartDate") IsNot DBNull.Value Then StartDatePicker.Value = CDate(myDataReader.Item("StartDate"))
            If myDataReader.Item("EndDate") IsNot DBNull.Value Then EndDatePicker.Value = CDate(myDataReader.Item("EndDate"))

            ' Locking the name box is what lets SaveButton_Click skip the name check for existing
            ' schemes.
            If myDataReader.Item("SchemeName") IsNot DBNull.Value Then
                NameTextBox.Text = myDataReader.Item("SchemeName").ToString
                OldSchemeName = NameTextBox.Text
                NameTextBox.Enabled = False
            End If

            ' The type is set before the quantity and value fields so the type handler has already
            ' enabled and arranged the controls they are written into.
            If myDataReader.Item("SchemeType") IsNot DBNull.Value Then DiscountTypeCombo.SelectedItem = myDataReader.Item("SchemeType").ToString

            If myDataReader.Item("QtySymbol") IsNot DBNull.Value Then
                Select Case myDataReader.Item("QtySymbol").ToString
                    Case "="
                        QtySymbolCombo.SelectedIndex = 0
                    Case ">"
                        QtySymbolCombo.SelectedIndex = 1
                    Case Else
                        QtySymbolCombo.SelectedIndex = 0
                End Select
            End If

            If myDataReader.Item("Qty") IsNot DBNull.Value Then QtyTextBox.Text = myDataReader.Item("Qty").ToString
            If myDataReader.Item("FreeQty") IsNot DBNull.Value Then FreeQtyTextBox.Text = myDataReader.Item("FreeQty").ToString
            If myDataReader.Item("DiscountValue") IsNot DBNull.Value Then ValueTextBox.Text = myDataReader.Item("DiscountValue").ToString
            If myDataReader.Item("ApplyTo") IsNot DBNull.Value Then ApplyToCombo.SelectedItem = myDataReader.Item("ApplyTo").ToString
            If myDataReader.Item("Remarks") IsNot DBNull.Value Then RemarksTextBox.Text = myDataReader.Item("Remarks").ToString

            Me.Text = OldSchemeName & " - Discount Scheme"
        End If
        myDataReader.Close()
        myConnection.Close()

    End Sub

    ''' <summary>
    ''' Reloads on every entry to the tab, so the grid reflects changes made by the add and delete
    ''' dialogs or elsewhere.
    ''' </summary>
    Private Sub MappedItemsTab_Enter(sender As Object, e As EventArgs) Handles MappedItemsTab.Enter
        LoadMappedItems()
    End Sub

    ''' <summary>
    ''' Uses its own connection in a Using block rather than the shared one, so it does not depend
    ''' on whether that connection is open. Products are joined through the mapping table and
    ''' ordered by mapping Id, which lists items in the order they were mapped.
    ''' </summary>
    Friend Sub LoadMappedItems()
        Dim dt As New DataTable

        Dim query As String = "SELECT P.ProductName from ProductMaster P, SchemeMappedItems S WHERE S.SchemeId = @Id and S.ItemId = P.Id ORDER BY S.Id ASC"
        Using myconnection As New SqlCeConnection(ConDbConnection)
            Using myCommand As New SqlCeCommand(query, myconnection)
                myCommand.Parameters.AddWithValue("Id", DiscountSchemeId)
                Using myDataAdapter As New SqlCeDataAdapter(myCommand)
                    myDataAdapter.Fill(dt)
                End Using
            End Using
        End Using

        ' The row template is set before binding so the rows created from the table take the
        ' 35-pixel height.
        MappedItemsGrid.RowTemplate.Height = 35
        MappedItemsGrid.DataSource = dt

        ' Clears the default selection that binding leaves on the first row.
        MappedItemsGrid.ClearSelection()

        ' An empty result swaps the grid for the no-records image instead of showing an empty
        ' grid.
        If dt.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            MappedItemsGrid.Visible = True
        Else
            NoRecordsImage.Visible = True
            MappedItemsGrid.Visible = False
        End If
    End Sub

    Private Sub MappedItemsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles MappedItemsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' The S.No. column has no DataPropertyName, so it is filled during painting from the
            ' row index. The first row shows 1, and the numbers follow the order on screen.
            ' Set only when it differs: each set repaints the row, which paints it again.
            If Not Object.Equals(MappedItemsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then MappedItemsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub AddDiscountSchemeForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts like Tab, moving focus to the next control instead of submitting.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the scheme id and current name to the dialog; the grid is reloaded only when the
    ''' dialog reports OK.
    ''' </summary>
    Private Sub AddItemsButton_Click(sender As Object, e As EventArgs) Handles AddItemsButton.Click
        Dim obj As New AddItemsToSchemeForm
        obj._schemeId = DiscountSchemeId
        obj._existingSchemeText = Trim(NameTextBox.Text)
        If obj.ShowDialog() = DialogResult.OK Then
            LoadMappedItems()
        End If
    End Sub

    ''' <summary>
    ''' Needs the Delete right and always asks for confirmation, regardless of the ConfirmActions
    ''' setting. It removes every mapping of this scheme in one transaction and follows the same
    ''' rollback and logging pattern as saving.
    ''' </summary>
    Private Sub ClearItemsButton_Click(sender As Object, e As EventArgs) Handles ClearItemsButton.Click
        If Not UserRights.IsAllowed("discount_schemes_master", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to clear all mapped item(s) of this discount scheme '" & Trim(NameTextBox.Text) & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim query As String = String.Empty

        myConnection.Open()
        Dim myTrans As SqlCeTransaction = myConnection.BeginTransaction
        query &= "Delete from SchemeMappedItems where SchemeId = @Id"
        Using myCommand = New SqlCeCommand
            myCommand.Transaction = myTrans
            myCommand.Connection = myConnection
            myCommand.CommandType = CommandType.Text
            myCommand.CommandText = query
            myCommand.Parameters.AddWithValue("@Id", DiscountSchemeId)
            Try
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    myTrans.Rollback()
                Catch ex2 As Exception
                    If myConnection.State = ConnectionState.Open Then myConnection.Close()
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Disc Sch Clear 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If myConnection.State = ConnectionState.Open Then myConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Disc Sch Clear 1")
                Exit Sub
            End Try
        End Using
        myTrans.Commit(CommitMode.Immediate)

        If myConnection.State = ConnectionState.Open Then myConnection.Close()

        ' The grid is reloaded before the success message, so the empty-list image is already
        ' showing when the message appears.
        LoadMappedItems()

        MessageBox.Show("'" & Trim(NameTextBox.Text) & "' Discount Scheme Mapped Item(s) Cleared Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("'" & Trim(NameTextBox.Text) & "' discount scheme mapped items cleared successfully", "User", "Disc Scheme Clear")
    End Sub

    Private Sub AddDiscountSchemeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog gets only the scheme id; the grid is reloaded when it returns OK.
    ''' </summary>
    Private Sub DeleteItemsButton_Click(sender As Object, e As EventArgs) Handles DeleteItemsButton.Click
        Dim obj As New DeleteDiscountItemsForm
        obj._schemeId = DiscountSchemeId
        If obj.ShowDialog() = DialogResult.OK Then
            LoadMappedItems()
        End If
    End Sub

    ''' <summary>
    ''' Matches names exactly among rows not marked deleted, so the name of a deleted scheme can be
    ''' used again. The connection is closed on both branches before returning, which
    ''' SaveButton_Click relies on when it opens the connection right after.
    ''' </summary>
    Public Function SchemeNameExists(schemename As String) As Boolean
        myConnection.Open()
        Dim query As String


        query = "Select SchemeName from DiscountSchemes where SchemeName = @SchemeName and Deleted = 0"
        Dim myCommand As SqlCeCommand
        myCommand = New SqlCeCommand(query, myConnection)
        myCommand.Parameters.AddWithValue("SchemeName", schemename)
        Dim myDataReader As SqlCeDataReader
        myDataReader = myCommand.ExecuteReader()
        If myDataReader.Read() Then
            myDataReader.Close()
            myConnection.Close()
            Return True
        Else
            myDataReader.Close()
            myConnection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reports back only when the owner's Name is exactly "frmsearchdiscountschemes". A scheme that
    ''' was only inserted or only updated gets the matching message, and the search list is
    ''' reloaded.
    ''' </summary>
    Private Sub AddDiscountSchemeForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmsearchdiscountschemes" Then
                If IsRecordUpdated = False And IsRecordSaved = True Then
                    My.Forms.DiscountSchemeSearchForm.showmessage("Discount scheme '" & OldSchemeName & "' added successfully!!")
                    My.Forms.DiscountSchemeSearchForm.load_data()
                End If

                If IsRecordUpdated = True And IsRecordSaved = False Then
                    My.Forms.DiscountSchemeSearchForm.showmessage("Discount scheme '" & OldSchemeName & "' updated successfully!!")
                    My.Forms.DiscountSchemeSearchForm.load_data()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts only numeric characters and control keys such as Backspace, so no sign or decimal
    ''' point can be typed into the quantity.
    ''' </summary>
    Private Sub QtyTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same filter as the quantity box, so the free quantity is entered as a whole number.
    ''' </summary>
    Private Sub FreeQtyTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles FreeQtyTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter again, so a percent or amount can only be typed as a whole number without a
    ''' decimal point.
    ''' </summary>
    Private Sub ValueTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ValueTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

End Class
