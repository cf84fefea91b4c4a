' Handles the lookup, validation and image side of the product entry form. Queries against
' ProductMaster, GroupMaster and BrandMaster decide whether a product name or code is already
' taken, turn group and brand names into Ids, and pull a group's HSN code and tax rates into the
' form. Most queries open the form-wide _connection, read from it and close it again, so these
' methods must not be called while that connection is already open. Leaving a group or brand box
' can add a missing record after a confirmation and a rights check. Key-press and TextChanged
' handlers keep the GST and cess boxes numeric and derive SGST and IGST from CGST. The image panel
' shows a stored picture, a file picked from disk or a webcam snapshot in ImageProfile.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text

Partial Public Class ProductEntryForm
    Inherits Form

#Region "Procedures"
    '====================== CHECK DUPLICATION FOR PRODUCT NAME AND CODE ==========================
    Public Function ProductNameExists(productName As String) As Boolean
        ' Opens the shared connection itself and closes it on both return paths, so it must be
        ' closed on entry; opening an already-open connection throws.
        _connection.Open()
        Dim rRead As SqlCeDataReader
        Dim strprodnamecheck As String
        Dim pCommand As SqlCeCommand
        ' A non-empty ProductId means an existing product is being edited, so its own row is
        ' excluded. Without this, saving a product under its unchanged name would report a
        ' duplicate. Soft-deleted rows (Deleted = 0 filter) never count.
        If Me.ProductId <> String.Empty Then
            strprodnamecheck = "select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0 and Not Id = @Id"
            pCommand = New SqlCeCommand(strprodnamecheck, _connection)
            pCommand.Parameters.AddWithValue("ProductName", productName)
            pCommand.Parameters.AddWithValue("Id", Me.ProductId)
        Else
            strprodnamecheck = "select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0"
            pCommand = New SqlCeCommand(strprodnamecheck, _connection)
            pCommand.Parameters.AddWithValue("ProductName", productName)
        End If
        rRead = pCommand.ExecuteReader
        ' Only the presence of a row matters, not its content. For example, when editing Id 5
        ' "Pen" while Id 7 "Pen" has Deleted = 0, a row comes back and the result is True.
        If rRead.Read() Then
            rRead.Close()
            _connection.Close()
            Return True
        Else
            rRead.Close()
            _connection.Close()
            Return False
        End If
    End Function
    'PRODUCT CODE DUPLICATION CHECKING
    Public Function ProductCodeExists(productCode As String) As Boolean
        _connection.Open()
        Dim rRead As SqlCeDataReader
        Dim strprodcodecheck As String = String.Empty
        Dim pCommand As SqlCeCommand
        ' Same edit-versus-add split as the name check: in edit mode the product's own Id is
        ' excluded, and soft-deleted codes are ignored in both modes.
        If Me.ProductId <> String.Empty Then
            strprodcodecheck = "Select ProductCode from ProductMaster where ProductCode = @ProductCode and Not Id = @Id and Deleted = 0"
        Else
            strprodcodecheck = "Select ProductCode from ProductMaster where ProductCode = @ProductCode and Deleted = 0"
        End If
        pCommand = New SqlCeCommand(strprodcodecheck, _connection)
        ' Both parameters are bound in either mode. The add-mode query text simply does not
        ' reference @Id.
        pCommand.Parameters.AddWithValue("ProductCode", productCode)
        pCommand.Parameters.AddWithValue("Id", Me.ProductId)
        rRead = pCommand.ExecuteReader
        If rRead.Read() Then
            rRead.Close()
            _connection.Close()
            Return True
        Else
            rRead.Close()
            _connection.Close()
            Return False
        End If
    End Function
    'RETRIEVING BRAND NAME ID PROCEDURE
    Public Function GetBrandId(brandName As String) As String
        _connection.Open()
        ' The descending order makes the first row read the highest Id when several brands share a
        ' name, so that Id is the one returned.
        Dim strcheckbrand As String = "select Id from BrandMaster where BrandName = @BrandName order by id desc"
        Dim pCommand As New SqlCeCommand(strcheckbrand, _connection)
        pCommand.Parameters.AddWithValue("BrandName", brandName)
        Dim pRead As SqlCeDataReader = pCommand.ExecuteReader
        ' The brandName parameter is reused to hold the result. The caller gets the Id as text, or
        ' an empty string when there is no match or the Id is null.
        If pRead.Read Then
            If pRead.Item("Id") IsNot DBNull.Value Then
                brandName = pRead.Item("Id").ToString
            Else
                brandName = String.Empty
            End If
        Else
            brandName = String.Empty
        End If
        pRead.Close()
        _connection.Close()
        Return brandName
    End Function
    'RETRIEVING GROUP NAME ID PROCEDURE
    Public Function GetGroupId(groupName As String) As String
        _connection.Open()
        ' Mirrors GetBrandId: the highest matching Id wins, and an empty string means no usable
        ' match.
        Dim strcheckgroup As String = "Select Id from GroupMaster where GroupName = @GroupName order by id desc"
        Dim pCommand As New SqlCeCommand(strcheckgroup, _connection)
        pCommand.Parameters.AddWithValue("GroupName", groupName)
        Dim pRead As SqlCeDataReader = pCommand.ExecuteReader
        If pRead.Read Then
            If pRead.Item("Id") IsNot DBNull.Value Then
                groupName = pRead.Item("Id").ToString
            Else
                groupName = String.Empty
            End If
        Else
            groupName = String.Empty
        End If
        pRead.Close()
        _connection.Close()
        Return groupName
    End Function
    'VALIDATE GROUP NAME
    Private Sub ValidateGroupEntry(sender As Object, e As EventArgs) Handles GroupComboBox.Leave
        ' Runs when focus leaves the group box. Blank text is left alone, so the new-group prompt
        ' never appears for an empty entry.
        If Trim(GroupComboBox.Text) = "" Then
            Exit Sub
        End If
        GroupComboBox.Text = AppUtilities.ToTitleCase(Trim(GroupComboBox.Text))
        ' For a known group, rates are pulled only while the CGST box is empty. This keeps rates
        ' the user already typed or loaded from being overwritten just by tabbing through the
        ' group box.
        If DatabaseChecks.GroupNameExists(Trim(GroupComboBox.Text)) Then
            If CgstRateBox.Text = "" Then
                LoadGroupTaxRates(Trim(GroupComboBox.Text))
            End If
        Else
            ' An unknown name leads to a Yes/No choice. Answering No, or lacking the item_master
            ' Add right, clears the box and returns focus to it so the bad name cannot stay.
            If MessageBox.Show(String.Format("You entered a new group name '{0}' which does not exist in database. Do you like to add new group?", Trim(GroupComboBox.Text)), "User Confirmation", MessageBoxButtons.YesNo,
                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                GroupComboBox.Text = ""
                GroupComboBox.Focus()
                Exit Sub
            End If
            If Not UserRights.IsAllowed("item_master", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GroupComboBox.Text = ""
                GroupComboBox.Focus()
                Exit Sub
            End If
            ' The group dialog reads the new name from DashboardForm. It reports success by setting
            ' DocumentType to "Group Added" with the saved name in DocumentNumber.
            My.Forms.DashboardForm.DocumentType = "Group"
            My.Forms.DashboardForm.DocumentNumber = Trim(GroupComboBox.Text)
            Dim tForm As New GroupMasterForm
            tForm.ShowDialog()
            If My.Forms.DashboardForm.DocumentType = "Group Added" Then
                GroupComboBox.Text = My.Forms.DashboardForm.DocumentNumber
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                My.Forms.DashboardForm.DocumentType = String.Empty
            End If
            ' Existence is checked again after the dialog because the user may have cancelled it;
            ' in that case the name is still missing and the box is cleared.
            If DatabaseChecks.GroupNameExists(Trim(GroupComboBox.Text)) Then
                ' FillGroupInfo refills the list and may reset the text, so the name is kept and put
                ' back before the rates are loaded.
                Dim groupName = Trim(GroupComboBox.Text)
                FillGroupInfo()
                GroupComboBox.Text = groupName
                LoadGroupTaxRates(Trim(GroupComboBox.Text))
            Else
                GroupComboBox.Text = ""
                GroupComboBox.Focus()
            End If
        End If
    End Sub
    'VALIDATE BRAND NAME
    Private Sub SaveBrand(sender As Object, e As EventArgs) Handles BrandComboBox.LostFocus
        ' Runs on every focus loss, including a blank box. The name is title-cased first so the
        ' lookup and any insert use the same normalised text.
        BrandComboBox.Text = AppUtilities.ToTitleCase(Trim(BrandComboBox.Text))
        Dim brandName = Trim(BrandComboBox.Text)
        If brandName <> "" Then
            _connection.Open()
            ' This lookup has no Deleted filter, so any stored row with the name counts as
            ' existing.
            Dim brandQuery As String = "Select BrandName from BrandMaster where BrandName = @BrandName"
            Dim brandCommand As New SqlCeCommand(brandQuery, _connection)
            brandCommand.Parameters.AddWithValue("BrandName", brandName)
            Dim brandReader As SqlCeDataReader = brandCommand.ExecuteReader
            ' The reader and the shared connection are closed on both branches before any dialog
            ' is shown, so the connection is not left open while the user answers.
            If brandReader.Read Then
                brandReader.Close()
                _connection.Close()
            Else
                brandReader.Close()
                _connection.Close()
                If MessageBox.Show(String.Format("You entered a new brand name '{0}' which does not exist in database. Do you like to save this Brand Name?", brandName), "User Confirmation", MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    BrandComboBox.Text = ""
                    Exit Sub
                End If
                If Not UserRights.IsAllowed("item_master", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim insertSql As String = String.Empty
                insertSql += "INSERT INTO BrandMaster (BrandName, CreatedBy, CreatedOn) "
                insertSql += "VALUES (@BrandName, @CreatedBy, @CreatedOn)"
                ' The insert runs on its own connection and transaction instead of the shared
                ' _connection, and Using disposes both even on the early Exit Sub paths.
                Using brandConnection As New SqlCeConnection(ConnectionString)
                    brandConnection.Open()
                    Dim brandTransaction As SqlCeTransaction
                    brandTransaction = brandConnection.BeginTransaction()
                    Using insertCommand As New SqlCeCommand()
                        insertCommand.Transaction = brandTransaction
                        insertCommand.Connection = brandConnection
                        insertCommand.CommandType = CommandType.Text
                        insertCommand.CommandText = insertSql
                        With insertCommand
                            .Parameters.AddWithValue("@BrandName", brandName)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            insertCommand.ExecuteNonQuery()
                            ' CommitMode.Immediate makes SQL Server Compact flush the commit to
                            ' the database file before returning, so the brand exists before
                            ' FillBrand re-reads the list.
                            brandTransaction.Commit(CommitMode.Immediate)
                            brandConnection.Close()
                            MessageBox.Show(String.Format("Brand '{0}' Added Successfully!!", brandName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Brand '{0}' added successfully", brandName), "User", "Product Save Brand")
                            ' Refilling the brand list can change the box text, so the saved name
                            ' is put back afterwards.
                            FillBrand()
                            BrandComboBox.Text = brandName
                        Catch ex As Exception
                            ' If the rollback itself fails, only that rollback error is logged and
                            ' the method exits. The original insert exception is then not logged.
                            Try
                                brandTransaction.Rollback()
                            Catch exp As Exception
                                ' Only the first 250 characters of the exception text are sent to
                                ' the log.
                                DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Product Save Brand RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save Brand")
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        End If
    End Sub
    'PERFORM EMPTY FOR TEXTBOX CONTROL   
    Private Sub ClearFields()
        ' Clearing ProductId puts the form back into add mode, so later name and code checks stop
        ' excluding any row. Title, button caption and every input go back to their add-mode
        ' values.
        ProductId = String.Empty
        Me.Text = "Add New Product"
        SaveButton.Text = "Save"
        GroupComboBox.Text = ""
        BrandComboBox.Text = ""
        ProductNameBox.Text = ""
        TxtProductCode.Text = ""
        PrintNameBox.Text = ""
        Cmbuom.Text = ""
        PurchasePriceBox.Text = ""
        SalePriceBox.Text = ""
        MinSalePriceBox.Text = ""
        MrpBox.Text = ""
        HsnBox.Text = ""
        CgstRateBox.Text = ""
        SgstRateBox.Text = ""
        IgstRateBox.Text = ""
        TxtCess.Text = ""
        SaleDiscountBox.Text = ""
        ReorderLevelBox.Text = ""
        DescriptionBox.Text = ""
        OpeningStockBox.Text = ""
        TxtOpStockVal.Text = ""
        TxtBarcode.Text = ""
        ChkInternal.Checked = False
        PrintDescCheck.Checked = False
        ChkTracking.Checked = False
        ChkOneClick.Checked = False
        ChkPrintExpiry.Checked = False
        PrintSerialCheck.Checked = False
        WarrantyTextBox.Text = ""
        ' The warranty type is reset to the third entry of its list, not cleared like the other
        ' boxes.
        WarrantyTypeCombo.SelectedIndex = 2
        CmbLocation.Text = ""
        ' The cached group and brand Ids are cleared together with the text so no stale Id
        ' survives into the next product.
        SelectedGroupId = String.Empty
        SelectedBrandId = String.Empty
    End Sub
    '====================== CHECK DUPLICATION FOR GROUP AND BRAND ================================
    'GROUP NAME DUPLICATION CHECK
    Public Function GroupExists(groupName As String) As Boolean
        _connection.Open()
        Dim rRead As SqlCeDataReader
        ' Unlike the product checks, there is no Deleted filter here, so any stored row with this
        ' exact name makes the result True.
        Dim strgroupname As String = "Select GroupName from GroupMaster where GroupName = @GroupName"
        Dim pCommand As New SqlCeCommand(strgroupname, _connection)
        pCommand.Parameters.AddWithValue("GroupName", groupName)
        rRead = pCommand.ExecuteReader
        If rRead.Read() Then
            rRead.Close()
            _connection.Close()
            Return True
        Else
            rRead.Close()
            _connection.Close()
            Return False
        End If
    End Function
    'BRAND NAME DUPLICATION CHECK 
    Public Function BrandExists(brandName As String) As Boolean
        _connection.Open()
        Dim rRead As SqlCeDataReader
        ' Same rule as GroupExists: any matching BrandMaster row counts, and no row is excluded.
        Dim strbrandname As String = "Select BrandName from BrandMaster where BrandName = @BrandName"
        Dim pCommand As New SqlCeCommand(strbrandname, _connection)
        pCommand.Parameters.AddWithValue("BrandName", brandName)
        rRead = pCommand.ExecuteReader
        If rRead.Read() Then
            rRead.Close()
            _connection.Close()
            Return True
        Else
            rRead.Close()
            _connection.Close()
            Return False
        End If
    End Function
#End Region
#Region "Procedures & Functions"
    'PERFORM VALIDATION AND INPUT REPLACEMENT
    Private Sub TrimInputs()
        ' Applies the same trim and title-case rule that the LostFocus handlers use, so values are
        ' normalised even for a box that never lost focus before saving.
        ProductNameBox.Text = AppUtilities.ToTitleCase(Trim(ProductNameBox.Text))
        PrintNameBox.Text = AppUtilities.ToTitleCase(Trim(PrintNameBox.Text))
        GroupComboBox.Text = AppUtilities.ToTitleCase(Trim(GroupComboBox.Text))
        BrandComboBox.Text = AppUtilities.ToTitleCase(Trim(BrandComboBox.Text))
        Cmbuom.Text = AppUtilities.ToTitleCase(Trim(Cmbuom.Text))
    End Sub
    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form. When the owner is the product search form, that form is focused
        ' first so the user lands back on the search.
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchproduct" Then
                    My.Forms.ItemSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    'RETRIEVE OTHER INFO IF SPECIFIED GROUP EXISTS IN DB
    Private Sub LoadGroupTaxRates(group As String)
        ' Opens and closes the shared connection itself, so callers such as ValidateGroupEntry
        ' must have closed it first.
        _connection.Open()
        Dim bdreader As SqlCeDataReader
        Dim totalstocksql As String = "select HSNCode, CGSTRate, SGSTRate, IGSTRate, CessRate from GroupMaster where GroupName = @GroupName"
        Dim cmd As New SqlCeCommand(totalstocksql, _connection)
        cmd.Parameters.AddWithValue("@GroupName", group)
        bdreader = cmd.ExecuteReader
        If bdreader.Read Then
            ' A null HSN code clears the box, but a null rate leaves that rate box unchanged. Only
            ' the no-row case clears all five boxes.
            If bdreader.Item("HSNCode") IsNot DBNull.Value Then
                HsnBox.Text = bdreader.Item("HSNCode").ToString
            Else
                HsnBox.Text = ""
            End If
            If bdreader.Item("CGSTRate") IsNot DBNull.Value Then
                ' Setting CGST raises CalculateTaxRates, which at once fills SGST with the same
                ' value and IGST with double. The SGST and IGST assignments that follow then
                ' overwrite those derived values whenever the group stores its own.
                CgstRateBox.Text = bdreader.Item("CGSTRate").ToString
            End If
            If bdreader.Item("SGSTRate") IsNot DBNull.Value Then
                SgstRateBox.Text = bdreader.Item("SGSTRate").ToString
            End If
            If bdreader.Item("IGSTRate") IsNot DBNull.Value Then
                IgstRateBox.Text = bdreader.Item("IGSTRate").ToString
            End If
            If bdreader.Item("CessRate") IsNot DBNull.Value Then
                TxtCess.Text = bdreader.Item("CessRate").ToString
            End If
        Else
            HsnBox.Text = ""
            CgstRateBox.Text = ""
            SgstRateBox.Text = ""
            IgstRateBox.Text = ""
            TxtCess.Text = ""
        End If
        bdreader.Close()
        _connection.Close()
    End Sub
    'HSNCode & Taxrates Rendering
    Private Sub GroupChanged(sender As Object, e As EventArgs) Handles GroupComboBox.SelectedIndexChanged
        ' A selection always reloads the rates and overwrites manual entries, unlike the Leave
        ' handler, which only loads into an empty CGST box.
        If Trim(GroupComboBox.Text) = "" Then
            Exit Sub
        End If
        LoadGroupTaxRates(Trim(GroupComboBox.Text))
    End Sub
    'Allow Numeric and single period for CGSTRATE
    Private Sub CgstRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles CgstRateBox.KeyPress
        ' Accepts digits, control keys such as Backspace, and the period; every other key is
        ' swallowed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second period is rejected once the text already contains one.
        If CgstRateBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If CgstRateBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Counts the characters from the period to the end of the text. For example, "5.255"
            ' has length 5 and the period at index 1, giving 4, so three decimals already exist
            ' and a further digit is blocked wherever the caret is.
            Dim aft1 As Integer = CgstRateBox.Text.Length - CgstRateBox.Text.IndexOf(".")
            If aft1 = 4 Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub
    'Allow Numeric and single period for CGSTRATE in IGSTRATE         
    Private Sub IgstRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles IgstRateBox.KeyPress
        ' Same character filter as CGST but without a limit on decimals; this box is also
        ' overwritten whenever CGST changes.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If IgstRateBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub
    'Allow Numeric and single period for CGSTRATE in SGSTRATE         
    Private Sub SgstRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles SgstRateBox.KeyPress
        ' Same character filter as CGST, without a limit on decimals.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If SgstRateBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub
    'Allow Numeric and single period for CESSRATE
    Private Sub CessRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCess.KeyPress
        ' Same character filter as CGST.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If TxtCess.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If TxtCess.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' With the limit at 3, only two decimals are allowed. For example, "1.25" has length 4
            ' and the period at index 1, giving 3, so a third decimal digit is refused.
            Dim aft As Integer = TxtCess.Text.Length - TxtCess.Text.IndexOf(".")
            If aft = 3 Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub
    'HALFING CGST AND SGST AND IGST&CGST VALUES ON VALUE CHANGED
    Private Sub CalculateTaxRates(sender As Object, e As EventArgs) Handles CgstRateBox.TextChanged
        ' SGST is set to the CGST value and IGST to double it. For example, CGST "9" gives SGST 9
        ' and IGST 18. Val reads the leading number and yields 0 for text it cannot read.
        SgstRateBox.Text = CDec(Val(CgstRateBox.Text)) * 1
        IgstRateBox.Text = CDec(Val(CgstRateBox.Text)) * 2
        ' An empty CGST box gives zero for both derived rates, written explicitly as "0".
        If CgstRateBox.Text = "" Then
            IgstRateBox.Text = "0"
            SgstRateBox.Text = "0"
        End If
        ' Values above 100 are capped. Writing "100" raises this handler again, which derives SGST
        ' 100 and IGST 200, and the caret is moved to the end so typing continues after the
        ' number.
        If Val(CgstRateBox.Text) > 100 Then
            CgstRateBox.Text = "100"
            CgstRateBox.Select(CgstRateBox.Text.Length, 0)
            SgstRateBox.Text = CDec(Val(CgstRateBox.Text)) * 1
            IgstRateBox.Text = CDec(Val(CgstRateBox.Text)) * 2
        End If
    End Sub
    Private Sub TrimNameOnLeave(sender As Object, e As EventArgs) Handles ProductNameBox.LostFocus
        ProductNameBox.Text = AppUtilities.ToTitleCase(Trim(ProductNameBox.Text))
    End Sub
    Private Sub TrimPrintNameOnLeave(sender As Object, e As EventArgs) Handles PrintNameBox.LostFocus
        PrintNameBox.Text = AppUtilities.ToTitleCase(Trim(PrintNameBox.Text))
    End Sub
    'FORM CLOSING EVENT
    Private Sub HandleFormClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' IsClosing lets other code close the form without the discard prompt.
        If Me.IsClosing = True Then Exit Sub
        ' FillChangedItems runs before the comparison, and the comparison is between the
        ' OriginalData and CurrentData builders. A difference leads to the discard prompt.
        FillChangedItems()
        If AppUtilities.AreStringBuildersDifferent(Me.OriginalData, Me.CurrentData) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Answering No cancels the close and keeps the form open with its data intact.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            ' With no changes, focus returns to the search form when that form owns this one.
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchproduct" Then
                    My.Forms.ItemSearchForm.Focus()
                End If
            End If
        End If
        ' The Id and both snapshots are released only when the close goes ahead; the cancel path
        ' exits above before reaching this point.
        ProductId = Nothing
        Me.CurrentData = Nothing
        Me.OriginalData = Nothing
    End Sub
    'FORM CLOSED EVENT
    Private Sub DisposeForm(sender As Object, e As EventArgs) Handles Me.Closed
        ' Disposes the form as soon as it has closed.
        MyBase.Dispose()
    End Sub
    Private Sub TrimUnitOnLeave(sender As Object, e As EventArgs) Handles Cmbuom.LostFocus
        Cmbuom.Text = AppUtilities.ToTitleCase(Trim(Cmbuom.Text))
    End Sub
    Private Sub UpdateCharCount(sender As Object, e As EventArgs) Handles DescriptionBox.TextChanged
        'REMAINING CHARS COUNT 
        CharactersLeftLabel.Text = (250 - CInt(DescriptionBox.TextLength)) & " chars"
        If DescriptionBox.TextLength > 150 And DescriptionBox.TextLength < 200 Then CharactersLeftLabel.ForeColor = Color.Orange
        If DescriptionBox.TextLength >= 200 Then CharactersLeftLabel.ForeColor = Color.Red
        If DescriptionBox.TextLength <= 150 Then CharactersLeftLabel.ForeColor = Color.Green
    End Sub
    Private Sub ForwardEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTracking.CheckedChanged
        ' The tracking checkbox change is handed to NumericTypes.Execute as an array of this form,
        ' the sender and the event args, together with a fixed number.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
    'AUTOFILLING ITEM NAME INCLUDING BRAND NAME
    Private Sub AutoFillBrandOnEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductNameBox.Enter
        ' When the name box is entered empty and a brand is chosen, the name is seeded with the
        ' brand text plus a space, and the caret is placed after it so typing continues the name.
        If Trim(ProductNameBox.Text) = "" And BrandComboBox.Text <> "" Then
            ProductNameBox.Text = BrandComboBox.Text & " "
            ProductNameBox.SelectionStart = Len(ProductNameBox.Text)
        End If
    End Sub
#End Region
#Region "Data Declarations"
    '------------------------------------------------ IMAGE SECTION -------------------------------------------------------
    '                                      DECLARATIONS
    '___________________  FOR AFORGENET.VIDEO.DIRECTSHOW
#End Region
#Region "Functions"
    Private Sub ShowImagePanel(sender As Object, e As EventArgs) Handles BtnImage.Click
        ' Both the image button and a click on the capture area open the same full-size panel and
        ' reload the stored picture.
        PanelImage.Dock = DockStyle.Fill
        PanelImage.Visible = True
        LoadProductImage()
    End Sub
    Private Sub ShowImagePanelOnClick(sender As Object, e As EventArgs) Handles ImageCapture.Click
        PanelImage.Dock = DockStyle.Fill
        PanelImage.Visible = True
        LoadProductImage()
    End Sub
    Private Sub HideImagePanel(sender As Object, e As EventArgs) Handles BtnImageClose.Click
        ' Undocks and hides the panel, then calls ResetImagePanel.
        PanelImage.Dock = DockStyle.None
        PanelImage.Visible = False
        ResetImagePanel()
    End Sub
    Private Sub LoadProductImage()
        ' Reads the image and its availability flag for the current ProductId. In add mode no row
        ' matches, so the placeholder icon is shown.
        _connection.Open()
        Dim imageCommand As SqlCeCommand
        Dim imageQuery As String = "Select ItemImage, ItemImageAvail from ProductMaster where Id = @Id"
        imageCommand = New SqlCeCommand(imageQuery, _connection)
        imageCommand.Parameters.AddWithValue("Id", ProductId)
        Dim imageReader As SqlCeDataReader = imageCommand.ExecuteReader
        If imageReader.Read Then
            ' A null or false availability flag shows the centred placeholder and returns early.
            ' Each early exit repeats the close-and-dispose steps because no Using block covers
            ' the reader and command.
            If imageReader.Item("ItemImageAvail") IsNot DBNull.Value Then
                If Not CBool(imageReader.Item("ItemImageAvail")) Then
                    ImageProfile.BackgroundImage = ImageResources.IconProductPh100
                    ImageProfile.BackgroundImageLayout = ImageLayout.Center
                    imageReader.Close()
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    imageReader.Dispose()
                    imageCommand.Dispose()
                    Exit Sub
                End If
            Else
                ImageProfile.BackgroundImage = ImageResources.IconProductPh100
                ImageProfile.BackgroundImageLayout = ImageLayout.Center
                imageReader.Close()
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                imageReader.Dispose()
                imageCommand.Dispose()
                Exit Sub
            End If
            If imageReader.Item("ItemImage") IsNot DBNull.Value Then
                Dim imageBytes As Byte() = CType(imageReader.Item("ItemImage"), Byte())
                If imageBytes IsNot Nothing Then
                    Using imageStream As New MemoryStream(imageBytes, 0, imageBytes.Length)
                        imageStream.Write(imageBytes, 0, imageBytes.Length)
                        Dim productImage As Bitmap
                        ' The decoded image is copied into a new Bitmap before the stream is
                        ' disposed, because GDI+ needs the source stream for the lifetime of an
                        ' image loaded from it.
                        Using decodedImage As Image = Image.FromStream(imageStream, True)
                            productImage = New Bitmap(decodedImage)
                        End Using
                        ImageProfile.BackgroundImage = productImage
                        ImageProfile.BackgroundImageLayout = ImageLayout.Stretch
                        ImageProfile.Visible = True
                        ' Any running live preview is stopped once the stored picture is on
                        ' screen, so the camera and the saved image do not compete for the panel.
                        VideoSourcePlayer1.SignalToStop()
                        VideoSourcePlayer1.WaitForStop()
                    End Using
                End If
            Else
                ImageProfile.BackgroundImage = ImageResources.IconProductPh100
                ImageProfile.BackgroundImageLayout = ImageLayout.Center
            End If
        Else
            ' No matching product row also means the placeholder.
            ImageProfile.BackgroundImage = ImageResources.IconProductPh100
            ImageProfile.BackgroundImageLayout = ImageLayout.Center
        End If
        imageReader.Close()
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        imageReader.Dispose()
        imageCommand.Dispose()
    End Sub
    Private Sub BrowseImageFile(sender As Object, e As EventArgs) Handles BtnUpload.Click
        Dim imageDialog As New OpenFileDialog
        ' The open dialog lists JPEG, PNG and BMP files only; cancelling leaves the current image
        ' untouched.
        imageDialog.Filter = "JPEG|*.jpg;*.jpeg|PNG|*.png|Bitmap|*.bmp"
        If imageDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Try
            Dim loadedImage As New Bitmap(imageDialog.FileName)
            Dim selectedImage As Bitmap = loadedImage
            ' Restaurant businesses pass the larger bounds of 600 by 300 to the proportional
            ' scaler, and all other business types pass 200 by 200.
            If My.Forms.DashboardForm.BusinessType = "Restaurant" Then
                selectedImage = AppUtilities.ScaleImageProportionally(selectedImage, 600, 300)
            Else
                selectedImage = AppUtilities.ScaleImageProportionally(selectedImage, 200, 200)
            End If
            ' The file is loaded again and resized to the width and height that the scaling step
            ' produced, so the final image is drawn from the original pixels at the scaled size.
            Dim freshImage As New Bitmap(imageDialog.FileName)
            Dim scaledImage As Bitmap = selectedImage
            selectedImage = AppUtilities.ResizeImageToSize(freshImage, scaledImage.Width, scaledImage.Height)
            ' The intermediate bitmaps and the previous background image are disposed so their GDI
            ' handles are released; only the resized copy is kept.
            freshImage.Dispose()
            scaledImage.Dispose()
            loadedImage.Dispose()
            If Not IsNothing(ImageProfile.BackgroundImage) Then
                ImageProfile.BackgroundImage.Dispose()
            End If
            ImageProfile.BackgroundImage = selectedImage
            ImageProfile.Visible = True
        Catch ex As Exception
            MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ToggleCamera(sender As Object, e As EventArgs) Handles BtnCapture.Click
        ' The button toggles between two modes. While the still image is visible, a click hides it
        ' and starts the live preview; while the preview shows, a click takes a snapshot.
        DeviceIndexes.Clear()
        Dim deviceIndex As Integer
        If ImageProfile.Visible Then
            ImageProfile.Visible = False
            ' With no video input device, a profile icon is shown and the method returns, leaving
            ' the image area with that icon.
            If VideoDeviceCollection Is Nothing Or VideoDeviceCollection.Count = 0 Then
                ImageProfile.BackgroundImage = ImageResources.IconProfile
                ImageProfile.BackgroundImageLayout = ImageLayout.Center
                MessageBox.Show("Oops!! No Video Input Device Found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            deviceIndex = 0
            ' DeviceIndexes ends up holding 0 up to the device count minus one, one entry per
            ' device.
            For Each deviceInfo As Object In VideoDeviceCollection
                DeviceIndexes.Add(deviceIndex)
                deviceIndex += 1
            Next
            ' The stored device choice is used only when it exists. For example, with two devices
            ' (last index 1) and a stored value of 3, 1 < 3 holds and the first device, index 0,
            ' is used instead.
            ActiveDeviceIndex = BillingData.GetVideoDeviceId(0)
            If DeviceIndexes.Count - 1 < ActiveDeviceIndex Then
                ActiveDeviceIndex = 0
            End If
            ' A new capture device is created only when the player is idle, so repeated clicks do
            ' not start a second source.
            If Not VideoSourcePlayer1.IsRunning Then
                CaptureDevice = New AForge.Video.DirectShow.VideoCaptureDevice(VideoDeviceCollection(ActiveDeviceIndex).MonikerString)
                VideoSourcePlayer1.VideoSource = CaptureDevice
                VideoSourcePlayer1.Start()
            End If
        Else
            Try
                If VideoSourcePlayer1.IsRunning Then
                    ' The frame is scaled to a 201 by 157 copy and the original frame is disposed.
                    ' SetResolution then sets the copy's DPI metadata, not its pixel size.
                    Dim snapshot As Bitmap = VideoSourcePlayer1.GetCurrentVideoFrame()
                    Dim frame As Bitmap = snapshot
                    snapshot = CreateSnapshotBitmap(snapshot)
                    frame.Dispose()
                    snapshot.SetResolution(201, 157)
                    ImageProfile.BackgroundImage = snapshot
                    ImageProfile.BackgroundImageLayout = ImageLayout.Stretch
                    ImageProfile.Visible = True
                    ' The camera is stopped after the snapshot is shown, so the next click goes
                    ' back to preview mode.
                    VideoSourcePlayer1.SignalToStop()
                    VideoSourcePlayer1.WaitForStop()
                End If
            Catch ex As Exception
                MessageBox.Show("Video Device Error!! Unable To Take Snapshot", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    Public Function CreateSnapshotBitmap(sourceImage As Image) As Bitmap
        ' Always returns a new 201 by 157 bitmap; the source image is left for the caller to
        ' dispose.
        Return New Bitmap(sourceImage, New Size(201, 157))
    End Function
    '                                      FUNCTION CODES
    '__________CREATE ROUND IMAGE FROM NORMAL IMAGE
    Private Function RoundCorners(sourceImage As Image, cornerRadius As Integer) As Image
        ' The radius is doubled because each arc is drawn inside a square whose side is the
        ' diameter. For example, a radius of 10 gives 20-pixel arc squares, one at each corner.
        cornerRadius = cornerRadius * 2
        Dim roundedBitmap As New Bitmap(sourceImage.Width, sourceImage.Height)
        Dim gp As New GraphicsPath
        ' The four arcs run clockwise from the top-left (180 degrees) through top-right,
        ' bottom-right and bottom-left, and GraphicsPath joins them into one closed outline.
        gp.AddArc(0, 0, cornerRadius, cornerRadius, 180, 90)
        gp.AddArc(0 + (roundedBitmap.Width - cornerRadius), 0, cornerRadius, cornerRadius, 270, 90)
        gp.AddArc(0 + (roundedBitmap.Width - cornerRadius), 0 + (roundedBitmap.Height - cornerRadius), cornerRadius, cornerRadius, 0, 90)
        gp.AddArc(0, 0 + (roundedBitmap.Height - cornerRadius), cornerRadius, cornerRadius, 90, 90)
        Dim g As Graphics = Graphics.FromImage(roundedBitmap)
        g.SmoothingMode = SmoothingMode.HighQuality
        ' Clipping to the path before drawing leaves the pixels outside the rounded corners
        ' transparent in the new bitmap.
        g.SetClip(gp)
        g.DrawImage(sourceImage, Point.Empty)
        Return roundedBitmap
    End Function

#End Region
End Class
