' Handles customer creation, the light/dark theme and the switching of order type and invoice type
' on the billing form. SaveCustomer opens the shared _connection and runs a single transaction.
' The transaction reads the customer number settings, advances the stored sequence and inserts the
' customer row, then commits and reloads the customer list. ToggleTheme and ApplyTheme share
' _darkMode. The order-type handlers share _orderType, clear _orderItems and finish with
' RecalculateTotals. The invoice type is held in ServedBy and in TypeComboBox's index (0 Non GST,
' 1 GST, 2 Bill of Supply), and OnTaxTypeChanged keeps the two in step.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' Creates a customer from the ClientComboBox and MobileTextBox text. msFocusField names the
    ''' box that gets focus back if the user declines: "NAME" or "MOBILE", and any other value
    ''' leaves focus where it is. The settings read, the sequence update and the insert all run on
    ''' one transaction, so they are committed together or rolled back together.
    ''' </summary>
    Private Sub SaveCustomer(ByVal msFocusField As String)
        ' Nothing is saved only when admin mode and viewer are both true; if either is false this
        ' check passes.
        If AccessControl.IsAdminMode Then
            If AccessControl.IsViewer() Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' The right is checked before the confirmation prompt, so a user without it is never
        ' asked.
        If Not UserRights.IsAllowed("customer", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            If msFocusField = "NAME" Then
                ClientComboBox.Focus()
            End If
            If msFocusField = "MOBILE" Then
                MobileTextBox.Focus()
            End If
            Exit Sub
        End If

        ' ml12NextCustomerSeq is a String, so the integer sum made further down is stored in it by
        ' implicit conversion.
        Dim msClientId As String = String.Empty
        Dim ml12NextCustomerSeq As String = String.Empty
        Dim msSqlQuery As String = String.Empty
        ' The connection is opened here for the whole save. The paths below that finish a rollback
        ' close it again before leaving.
        _connection.Open()
        Dim oclsTransaction As SqlCeTransaction = _connection.BeginTransaction
        Try
        Using ocmd As New SqlCeCommand
            ocmd.Transaction = oclsTransaction
            ocmd.Connection = _connection
            ocmd.CommandType = CommandType.Text
            ' Only the first row returned is used.
            ocmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
            Using oOledbReader = ocmd.ExecuteReader
                If oOledbReader.Read Then
                    If oOledbReader.Item("ClientSeq") IsNot DBNull.Value _
                    AndAlso oOledbReader.Item("ClientIDFormat") IsNot DBNull.Value Then
                        ' The id is built from the current ClientSeq, not the incremented one. For
                        ' example, with ClientSeq 41 the new id comes from 41 and ClientIDFormat,
                        ' and 42 is written back as the next value.
                        msClientId = TemplateFormatter.ExpandTemplate(oOledbReader.Item("ClientSeq"), oOledbReader.Item("ClientIDFormat"), False, Date.Now)
                        ml12NextCustomerSeq = CInt(oOledbReader.Item("ClientSeq")) + 1
                    Else
                        ' A null in either setting aborts the save. Nothing has been written at
                        ' this point, so the rollback only ends the transaction.
                        oOledbReader.Close()
                        Try
                            oclsTransaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub
                    End If
                Else
                    ' An empty AppSettings table is handled the same way as null settings.
                    oOledbReader.Close()
                    Try
                        oclsTransaction.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Exit Sub
                End If
            End Using
        End Using
        Catch ex As Exception
            ' Any exception in the read lands here, including one thrown by CInt if ClientSeq is
            ' not numeric.
            Try
                oclsTransaction.Rollback()
            Catch ec As Exception
                DatabaseLogging.LogEvent(ec.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
            End Try
            If _connection.State = ConnectionState.Open Then _connection.Close()
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1")
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        msSqlQuery = String.Empty
        ' There is no WHERE clause, so every AppSettings row receives the new sequence value,
        ' which fits the read taking the first row.
        msSqlQuery = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using ocmd As New SqlCeCommand
            ocmd.Transaction = oclsTransaction
            ocmd.Connection = _connection
            ocmd.CommandType = CommandType.Text
            ocmd.CommandText = msSqlQuery
            ' The next sequence is passed as a string parameter.
            ocmd.Parameters.AddWithValue("@ClientSeq", ml12NextCustomerSeq)
            Try
                ocmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    oclsTransaction.Rollback()
                Catch ec As Exception
                    DatabaseLogging.LogEvent(ec.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub
            End Try
        End Using

        msSqlQuery = String.Empty
        ' Status is always "ACTIVE" and CreditAllowed is always True. CreatedBy takes
        ' Defaults.CompanyName rather than the logged-in user.
        msSqlQuery &= "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreditAllowed, CreatedBy, CreatedOn) "
        msSqlQuery &= "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreditAllowed, @CreatedBy, @CreatedOn)"
        Using ocmd As New SqlCeCommand
            ocmd.Transaction = oclsTransaction
            ocmd.Connection = _connection
            ocmd.CommandType = CommandType.Text
            ocmd.CommandText = msSqlQuery
            With ocmd
                .Parameters.AddWithValue("@ClientId", msClientId)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate keeps only the date part, so its time is midnight; CreatedOn below keeps
                ' the full timestamp.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Date.Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreditAllowed", True)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Date.Now
            End With
            Try
                ocmd.ExecuteNonQuery()
                ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database
                ' file at once.
                oclsTransaction.Commit(CommitMode.Immediate)
                _connection.Close()
                ' SetComboClientName reloads the customer list and empties the box, so the new
                ' name is kept first and put back to leave the new customer shown.
                Dim msCreatedClientNm As String = Trim(ClientComboBox.Text)
                Call SetComboClientName()
                ClientComboBox.Text = msCreatedClientNm
            Catch ex As Exception
                Try
                    oclsTransaction.Rollback()
                Catch ec As Exception
                    DatabaseLogging.LogEvent(ec.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Flips between the light and dark theme. It does nothing while any of the overlay windows
    ''' opened from the side cards is visible, so the colours never change behind an overlay.
    ''' </summary>
    Private Sub ToggleTheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NightModePictureBox.Click
        If My.Forms.TableStatusForm.Visible Then
            Exit Sub
        End If
        If My.Forms.KotHistoryForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ReservationSearchForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ClosureReportForm.Visible Then
            Exit Sub
        End If
        If My.Forms.SaleHistoryForm.Visible Then
            Exit Sub
        End If
        ' Flips _darkMode, then ApplyTheme repaints every themed control from the new value.
        If _darkMode = False Then
            _darkMode = True
        Else
            _darkMode = False
        End If
        Call ApplyTheme()
    End Sub
    ''' <summary>
    ''' Repaints the form from _darkMode. The light palette uses accent (0,100,200) with WhiteSmoke,
    ''' Gainsboro and White; the dark palette uses accent (8,53,81) with DarkGray and Silver. Only
    ''' the button matching _orderType gets the accent, and the other keeps the grey set by the
    ''' order-type handlers.
    ''' </summary>
    Private Sub ApplyTheme()
        If _darkMode = False Then
            Me.BackColor = Color.WhiteSmoke
            ItemsGrid.BackgroundColor = Color.WhiteSmoke
            ParticularsGrid.BackgroundColor = Color.WhiteSmoke
            If _orderType = "Take Away" Then
                TakeAwayButton.BackColor = Color.FromArgb(0, 100, 200)
            Else
                DineInButton.BackColor = Color.FromArgb(0, 100, 200)
            End If
            KotButton.BackColor = Color.FromArgb(0, 100, 200)
            HeaderPanel.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            DetailLayout.BackColor = Color.Gainsboro
            ItemsGrid.DefaultCellStyle.BackColor = Color.White
            ParticularsGrid.DefaultCellStyle.BackColor = Color.White
            ParticularsGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            Sign3Label.BackColor = Color.FromArgb(0, 100, 200)
            ' Each CategoryGrid row is recoloured one by one because a row-level style overrides
            ' the grid's default cell styles. The loop uses _gridSource's row count as the index
            ' limit, so CategoryGrid must have at least that many rows.
            If _gridSource.Rows.Count > 0 Then
                ' An empty value becomes 0, so the first category row is the one re-selected.
                If _companyAddress = String.Empty Then
                    _companyAddress = 0
                End If
                Dim ml12RowCount As Int32 = 0
                For Each ocrow As DataRow In _gridSource.Rows
                    CategoryGrid.Rows(ml12RowCount).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
                    ml12RowCount += 1
                Next
                ' Restores the category selection after the rows are recoloured.
                CategoryGrid.Rows(_companyAddress).Selected = True
            End If
        Else
            ' The dark branch mirrors the light one step for step, with only the colours changed.
            Me.BackColor = Color.DarkGray
            ItemsGrid.BackgroundColor = Color.DarkGray
            ParticularsGrid.BackgroundColor = Color.DarkGray
            If _orderType = "Take Away" Then
                TakeAwayButton.BackColor = Color.FromArgb(8, 53, 81)
            Else
                DineInButton.BackColor = Color.FromArgb(8, 53, 81)
            End If
            KotButton.BackColor = Color.FromArgb(8, 53, 81)
            HeaderPanel.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            CategoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            DetailLayout.BackColor = Color.Silver
            ItemsGrid.DefaultCellStyle.BackColor = Color.Silver
            ParticularsGrid.DefaultCellStyle.BackColor = Color.Silver
            ParticularsGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
            Sign3Label.BackColor = Color.FromArgb(8, 53, 81)
            If _gridSource.Rows.Count > 0 Then
                If _companyAddress = String.Empty Then
                    _companyAddress = 0
                End If
                Dim ml12RowCount As Int32 = 0
                For Each ocrow As DataRow In _gridSource.Rows
                    CategoryGrid.Rows(ml12RowCount).DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
                    ml12RowCount += 1
                Next
                CategoryGrid.Rows(_companyAddress).Selected = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the starting order-type buttons and invoice type from DashboardForm settings. With both
    ''' order types shown, the 499-pixel strip is split: DineIn is 250 wide and TakeAway is 251 wide
    ''' starting at x 248, so it ends at 499. The accent used here is always the light one, whatever
    ''' _darkMode holds.
    ''' </summary>
    Private Sub ApplyBillingLayout()
        GenerateButton.BackColor = Color.Green
        DineInButton.Visible = True
        TakeAwayButton.Visible = True
        DineInButton.Width = 250
        TakeAwayButton.Location = New System.Drawing.Point(248, 0)
        TakeAwayButton.Width = 251
        ' Any default other than "Dine-in" selects take away.
        If My.Forms.DashboardForm.DefaultOrderType = "Dine-in" Then
            TakeAwayButton.ForeColor = Color.Black
            TakeAwayButton.BackColor = Color.Gainsboro
            TakeAwayButton.Image = ImageResources.IconTakeawayBlack18
            DineInButton.ForeColor = Color.White
            DineInButton.BackColor = Color.FromArgb(0, 100, 200)
            DineInButton.Image = ImageResources.IconDineInWhite18
            _orderType = "Dine-in"
        Else
            DineInButton.ForeColor = Color.Black
            DineInButton.BackColor = Color.Gainsboro
            DineInButton.Image = ImageResources.IconDineInBlack18
            TakeAwayButton.ForeColor = Color.White
            TakeAwayButton.BackColor = Color.FromArgb(0, 100, 200)
            TakeAwayButton.Image = ImageResources.IconTakeawayWhite18
            _orderType = "Take Away"
        End If
        ' When only one order type is allowed, the other button is hidden and the remaining one
        ' widens to 499.
        If My.Forms.DashboardForm.AllowBothOrderTypes = False Then
            If My.Forms.DashboardForm.DefaultOrderType = "Dine-in" Then
                TakeAwayButton.Visible = False
                DineInButton.Width = 499
            Else
                DineInButton.Visible = False
                TakeAwayButton.Location = New System.Drawing.Point(0, 0)
                TakeAwayButton.Width = 499
                ' Take-away-only mode also hides KotButton and lets GenerateButton fill the width,
                ' the same layout SwitchToTakeAway produces.
                KotButton.Visible = False
                GenerateButton.Location = New System.Drawing.Point(0, 0)
                GenerateButton.Width = 499

            End If
        End If
        Dim defaultInvoiceType As String = My.Forms.DashboardForm.DefaultInvoiceType
        ' Each case sets ServedBy, the tax labels and the combo index together, so all three
        ' agree.
        Select Case defaultInvoiceType
            Case "GST"
                ServedBy = "GST"
                CgstLabel.Visible = True
                CgstAmountLabel.Visible = True
                SgstLabel.Visible = True
                SgstAmountLabel.Visible = True
                ' GST shows the CGST/SGST labels in the left column, which pushes discount and
                ' round-off right to x 141/205. The other types put them at x 12/78.
                DiscountLabel.Location = New System.Drawing.Point(141, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(205, 11)
                RoundOffLabel.Location = New System.Drawing.Point(141, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(205, 35)
                ' Setting SelectedIndex raises SelectedIndexChanged whenever the value changes, so
                ' OnTaxTypeChanged also runs here and recalculates totals.
                TypeComboBox.SelectedIndex = 1
            Case "Bill of Supply"
                ServedBy = "Bill of Supply"
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New System.Drawing.Point(12, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(78, 11)
                RoundOffLabel.Location = New System.Drawing.Point(12, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(78, 35)
                TypeComboBox.SelectedIndex = 2
            Case Else
                ServedBy = "Non GST"
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New System.Drawing.Point(12, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(78, 11)
                RoundOffLabel.Location = New System.Drawing.Point(12, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(78, 35)
                TypeComboBox.SelectedIndex = 0
        End Select
        ' Locking the combo keeps the default type just set; nothing here unlocks it when the
        ' setting is True.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeComboBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Switches billing to dine-in. It ignores the click while an overlay form is open or dine-in
    ''' is already active, and asks first only when ConfirmActions is set. The current order lines
    ''' are discarded.
    ''' </summary>
    Private Sub SwitchToDineIn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DineInButton.Click
        If My.Forms.TableStatusForm.Visible Then
            Exit Sub
        End If
        If My.Forms.KotHistoryForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ReservationSearchForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ClosureReportForm.Visible Then
            Exit Sub
        End If
        If My.Forms.SaleHistoryForm.Visible Then
            Exit Sub
        End If
        If _orderType = "Dine-in" Then
            Exit Sub
        End If
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to switch to dine-in billing?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        _orderType = "Dine-in"
        TableLabel.Visible = True
        TableComboBox.Visible = True
        ServedByLabel.Visible = True
        ServedByComboBox.Visible = True
        TableStarLabel.Visible = True
        SwapTableLinkLabel.Visible = False
        ClearTableLinkLabel.Visible = False
        KotButton.Visible = True
        ' GenerateButton sits beside KotButton, starting at x 249.
        GenerateButton.Width = 250
        GenerateButton.Location = New System.Drawing.Point(249, 0)
        TakeAwayButton.ForeColor = Color.Black
        TakeAwayButton.BackColor = Color.Gainsboro
        TakeAwayButton.Image = ImageResources.IconTakeawayBlack18
        DineInButton.ForeColor = Color.White
        ' The active button takes the accent of the current theme, so it matches what ApplyTheme
        ' would paint.
        If _darkMode = True Then
            DineInButton.BackColor = Color.FromArgb(8, 53, 81)
        Else
            DineInButton.BackColor = Color.FromArgb(0, 100, 200)
        End If
        DineInButton.Image = ImageResources.IconDineInWhite18
        ' AcceptChanges after Clear leaves the table with no pending row states.
        _orderItems.Rows.Clear()
        _orderItems.AcceptChanges()
        ' Detaching the handler stops the index reset from running OnTaxTypeChanged, which would
        ' call UpdateTableEmployee and RecalculateTotals early. Totals are recalculated once, at
        ' the end.
        RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf Me.OnTaxTypeChanged
        Dim defaultInvoiceType As String = My.Forms.DashboardForm.DefaultInvoiceType
        Select Case defaultInvoiceType
            Case "GST"
                ServedBy = "GST"
                TypeComboBox.SelectedIndex = 1
            Case "Bill of Supply"
                ServedBy = "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
            Case Else
                ServedBy = "Non GST"
                TypeComboBox.SelectedIndex = 0
        End Select
        AddHandler TypeComboBox.SelectedIndexChanged, AddressOf Me.OnTaxTypeChanged
        ' The table and served-by handlers stay attached here, unlike in SwitchToTakeAway, so
        ' TableSelectionChanged and EmployeeSelectionChanged run if the index actually changes.
        TableComboBox.SelectedIndex = 0
        ServedByComboBox.SelectedIndex = 0
        ClientComboBox.Text = ""
        MobileTextBox.Text = ""
        AddressBox.Text = ""
        ' Rebinding makes the grid show the now-empty order table, and ClearSelection leaves no
        ' row highlighted.
        ParticularsGrid.DataSource = _orderItems
        ParticularsGrid.ClearSelection()
        Call RecalculateTotals()
        MobileTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Switches billing to take away, with the same guards and confirmation as SwitchToDineIn. It
    ''' hides the table, served-by and KOT controls and lets GenerateButton fill the 499-pixel
    ''' width.
    ''' </summary>
    Private Sub SwitchToTakeAway(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeAwayButton.Click
        If My.Forms.TableStatusForm.Visible Then
            Exit Sub
        End If
        If My.Forms.KotHistoryForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ReservationSearchForm.Visible Then
            Exit Sub
        End If
        If My.Forms.ClosureReportForm.Visible Then
            Exit Sub
        End If
        If My.Forms.SaleHistoryForm.Visible Then
            Exit Sub
        End If
        If _orderType = "Take Away" Then
            Exit Sub
        End If
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to switch to take away billing?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        _orderType = "Take Away"
        TableLabel.Visible = False
        TableComboBox.Visible = False
        ServedByLabel.Visible = False
        ServedByComboBox.Visible = False
        TableStarLabel.Visible = False
        SwapTableLinkLabel.Visible = False
        ClearTableLinkLabel.Visible = False
        KotButton.Visible = False
        GenerateButton.Location = New System.Drawing.Point(0, 0)
        GenerateButton.Width = 499
        DineInButton.ForeColor = Color.Black
        DineInButton.BackColor = Color.Gainsboro
        DineInButton.Image = ImageResources.IconDineInBlack18
        TakeAwayButton.ForeColor = Color.White
        If _darkMode = True Then
            TakeAwayButton.BackColor = Color.FromArgb(8, 53, 81)
        Else
            TakeAwayButton.BackColor = Color.FromArgb(0, 100, 200)
        End If
        TakeAwayButton.Image = ImageResources.IconTakeawayWhite18
        _orderItems.Rows.Clear()
        _orderItems.AcceptChanges()
        RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf Me.OnTaxTypeChanged
        Dim defaultInvoiceType As String = My.Forms.DashboardForm.DefaultInvoiceType
        Select Case defaultInvoiceType
            Case "GST"
                ServedBy = "GST"
                TypeComboBox.SelectedIndex = 1
            Case "Bill of Supply"
                ServedBy = "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
            Case Else
                ServedBy = "Non GST"
                TypeComboBox.SelectedIndex = 0
        End Select
        AddHandler TypeComboBox.SelectedIndexChanged, AddressOf Me.OnTaxTypeChanged
        ' The table and employee handlers are detached around their resets, so neither runs while
        ' the take-away state is being built.
        RemoveHandler TableComboBox.SelectedIndexChanged, AddressOf Me.TableSelectionChanged
        TableComboBox.SelectedIndex = 0
        AddHandler TableComboBox.SelectedIndexChanged, AddressOf Me.TableSelectionChanged
        RemoveHandler ServedByComboBox.SelectedIndexChanged, AddressOf Me.EmployeeSelectionChanged
        ServedByComboBox.SelectedIndex = 0
        ' _employeeId is cleared here directly because EmployeeSelectionChanged is detached and
        ' will not clear it.
        _employeeId = String.Empty
        AddHandler ServedByComboBox.SelectedIndexChanged, AddressOf Me.EmployeeSelectionChanged
        ClientComboBox.Text = ""
        MobileTextBox.Text = ""
        AddressBox.Text = ""
        ParticularsGrid.DataSource = _orderItems
        ParticularsGrid.ClearSelection()
        Call RecalculateTotals()
        MobileTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Keeps ServedBy and the tax-label layout in step with the chosen invoice type.
    ''' </summary>
    Private Sub OnTaxTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Any index other than 0 or 1 becomes "Bill of Supply", including -1 when nothing is
        ' selected.
        Select Case TypeComboBox.SelectedIndex
            Case 0
                ServedBy = "Non GST"
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New System.Drawing.Point(12, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(78, 11)
                RoundOffLabel.Location = New System.Drawing.Point(12, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(78, 35)
            Case 1
                ServedBy = "GST"
                CgstLabel.Visible = True
                CgstAmountLabel.Visible = True
                SgstLabel.Visible = True
                SgstAmountLabel.Visible = True
                DiscountLabel.Location = New System.Drawing.Point(141, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(205, 11)
                RoundOffLabel.Location = New System.Drawing.Point(141, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(205, 35)
            Case Else
                ServedBy = "Bill of Supply"
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New System.Drawing.Point(12, 13)
                DiscountAmountLabel.Location = New System.Drawing.Point(78, 11)
                RoundOffLabel.Location = New System.Drawing.Point(12, 37)
                RoundOffAmountLabel.Location = New System.Drawing.Point(78, 35)
        End Select
        ' UpdateTableEmployee runs only when the table index is above 0. Index 0 is the state both
        ' order-type handlers reset to.
        If TableComboBox.SelectedIndex > 0 Then
            Call UpdateTableEmployee()
        End If
        ' Totals are recalculated after every change of invoice type.
        Call RecalculateTotals()
    End Sub

#End Region

End Class
