' Provides a Windows form that adds a new service row to ProductMaster or updates an existing one,
' with its group, codes, prices, GST rates and description. On load it reads handoff values from
' DashboardForm to choose edit or add mode and, when editing, fills the controls from the
' database. It then takes a snapshot of the field text so closing can warn about unsaved changes.
' Choosing or leaving a group pulls HSN and GST rates from GroupMaster, and typing a CGST rate
' derives SGST and IGST. Saving runs validation, uniqueness and permission checks through helper
' queries on a shared connection, then writes inside a transaction on its own connection and
' either closes back to the item search form or clears for the next entry.
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Public Class ServiceMasterForm
    ''' <summary>
    ''' Connection string read once per form instance; the lookup connection and the save's own
    ''' connection are both built from it.
    ''' </summary>
    Dim CS1 As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection for the lookup queries; each helper opens it and closes it before
    ''' returning, so it must already be closed whenever one of them is called.
    ''' </summary>
    Dim CN1 As SqlCeConnection = New SqlCeConnection(CS1)
    ''' <summary>
    ''' Checked after a successful save outside the item search flow; while it is False the form
    ''' stays open and is cleared for the next entry.
    ''' </summary>
    Dim _closeonsave As Boolean = False
    ''' <summary>
    ''' Id of the product being edited; empty means add mode. It decides INSERT versus UPDATE, the
    ''' confirmation text, and whether the uniqueness checks exclude the current row.
    ''' </summary>
    Dim ServiceId As String = String.Empty
    ''' <summary>
    ''' Caller name taken from DashboardForm.CallerForm; the value "Item Search" makes a successful
    ''' save refresh that form and close this one.
    ''' </summary>
    Dim _frmname As String = String.Empty
    ''' <summary>
    ''' Product name as loaded for editing, used in the update confirmation and success messages
    ''' even if the name is changed in the form.
    ''' </summary>
    Dim _oldname As String = String.Empty
    ''' <summary>
    ''' Loaded with a saved service and changed only through the price catalog dialog; an empty
    ''' value is saved as NULL.
    ''' </summary>
    Dim SalePrice2 As String = String.Empty
    ''' <summary>
    ''' Kept like SalePrice2: filled when editing, set only by the price catalog dialog, saved as
    ''' NULL when empty and cleared by the reset.
    ''' </summary>
    Dim SalePrice3 As String = String.Empty
    ''' <summary>
    ''' Baseline text of the tracked fields, concatenated by Totaldata and compared with sbCurrent
    ''' when the form closes.
    ''' </summary>
    Dim sbOriginal As New System.Text.StringBuilder
    ''' <summary>
    ''' Text of the same fields at closing time, built by Currentdata in the same order so the two
    ''' strings can be compared.
    ''' </summary>
    Dim sbCurrent As New System.Text.StringBuilder
    Dim _userpermission As String = String.Empty

    ''' <summary>
    ''' Order matters here: the group list is bound before any editing data is loaded, and the
    ''' change snapshot is taken last so it holds the loaded values rather than blank ones.
    ''' </summary>
    Private Sub frmservicemaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        LoadCurrencySymbol()
        LoadGroup()
        Me.Text = "Add New Service"
        ' With price categories on, the price box is narrowed to make room for the catalog button,
        ' and the tax label moves to fit.
        If My.Forms.DashboardForm.UsePriceCategory Then
            SalePriceTextBox.Width = 186
            ImageCatalogButton.Visible = True
            SalePriceTypeLabel.Location = New Point(292, 29)
        End If
        If My.Forms.DashboardForm.SalePriceExcludesTax Then
            SalePriceTypeLabel.Text = "Exlcuding Tax"
        Else
            SalePriceTypeLabel.Text = "Including Tax"
        End If
        ' Cess can be typed only when GST cess is enabled; otherwise the box is also skipped by
        ' Tab.
        If My.Forms.DashboardForm.GstCessEnabled Then
            CessTextBox.Enabled = True
            CessTextBox.TabStop = True
        Else
            CessTextBox.Enabled = False
            CessTextBox.TabStop = False
        End If
        ' A non-empty SelectedId on DashboardForm means edit mode. It and CallerForm are cleared
        ' right after being read, so the next form opened does not inherit them.
        If My.Forms.DashboardForm.SelectedId <> String.Empty Then
            ServiceId = My.Forms.DashboardForm.SelectedId
            _frmname = My.Forms.DashboardForm.CallerForm
            My.Forms.DashboardForm.SelectedId = String.Empty
            My.Forms.DashboardForm.CallerForm = String.Empty
            ' Any error while loading is swallowed, so the form still opens with the Update
            ' caption and whatever fields were filled before the failure.
            Try
                EditLoad(ServiceId)
            Catch ex As Exception
            End Try
            SaveButton.Text = "Update"
        ElseIf My.Forms.DashboardForm.CallerForm = "Item Search" Then
            _frmname = My.Forms.DashboardForm.CallerForm
            My.Forms.DashboardForm.CallerForm = String.Empty
        End If
        Totaldata()
    End Sub
    ''' <summary>
    ''' Takes the baseline used for the unsaved-change prompt. It covers eleven fields; SGST, IGST,
    ''' the catalog prices and the print-description check box are not part of it.
    ''' </summary>
    Private Sub Totaldata()
        sbOriginal.Clear()
        sbOriginal.Append(Trim(GroupComboBox.Text))
        sbOriginal.Append(Trim(ProductCodeTextBox.Text))
        sbOriginal.Append(Trim(ServiceNameTextBox.Text))
        sbOriginal.Append(Trim(PrintNameTextBox.Text))
        sbOriginal.Append(Trim(SalePriceTextBox.Text))
        sbOriginal.Append(Trim(MinSalePriceTextBox.Text))
        sbOriginal.Append(Trim(HsnCodeTextBox.Text))
        sbOriginal.Append(Trim(CgstRateTextBox.Text))
        sbOriginal.Append(Trim(SaleDiscountTextBox.Text))
        sbOriginal.Append(Trim(DescriptionTextBox.Text))
        sbOriginal.Append(Trim(CessTextBox.Text))
    End Sub
    ''' <summary>
    ''' Must append the same controls in the same order as Totaldata, or the closing comparison
    ''' would report changes that were never made.
    ''' </summary>
    Private Sub Currentdata()
        sbCurrent.Clear()
        sbCurrent.Append(Trim(GroupComboBox.Text))
        sbCurrent.Append(Trim(ProductCodeTextBox.Text))
        sbCurrent.Append(Trim(ServiceNameTextBox.Text))
        sbCurrent.Append(Trim(PrintNameTextBox.Text))
        sbCurrent.Append(Trim(SalePriceTextBox.Text))
        sbCurrent.Append(Trim(MinSalePriceTextBox.Text))
        sbCurrent.Append(Trim(HsnCodeTextBox.Text))
        sbCurrent.Append(Trim(CgstRateTextBox.Text))
        sbCurrent.Append(Trim(SaleDiscountTextBox.Text))
        sbCurrent.Append(Trim(DescriptionTextBox.Text))
        sbCurrent.Append(Trim(CessTextBox.Text))
    End Sub
    Private Sub LoadCurrencySymbol()
        SalePriceSignLabel.Text = Defaults.CurrencySymbol
        MinSalePriceSignLabel.Text = Defaults.CurrencySymbol
    End Sub
    ''' <summary>
    ''' Loads one non-deleted product, joined to its group for the group name, into the controls;
    ''' the argument is matched against ProductMaster.Id. A NULL column leaves its control as it
    ''' was, except cess, which falls back to "0", and the print-description box, which is
    ''' unchecked.
    ''' </summary>
    Private Sub EditLoad(ByVal GroupId As String)
        CN1.Open()
        Dim CS3 As String = "select G.GroupName, P.ProductCode, P.ProductName, P.PrintName, P.SalePrice, P.SalePrice2, P.SalePrice3, P.MinSalePrice, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.CessRate, P.SaleDiscount, P.Id, P.Type, P.Description, P.PrintDesc from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id WHERE P.Deleted = 0 and P.Id = @Id"
        Dim CM3 As SqlCeCommand = New SqlCeCommand(CS3, CN1)
        CM3.Parameters.AddWithValue("Id", GroupId)
        Dim DR3 As SqlCeDataReader = CM3.ExecuteReader
        If DR3.Read Then
            If DR3.Item("GroupName") IsNot DBNull.Value Then
                ' The change handler is detached while the name is set, so LoadGSTRates does not
                ' overwrite the rates stored on the product with the group's defaults.
                RemoveHandler GroupComboBox.SelectedIndexChanged, AddressOf cmbgroup_SelectedIndexChanged
                GroupComboBox.Text = DR3.Item("GroupName").ToString
                AddHandler GroupComboBox.SelectedIndexChanged, AddressOf cmbgroup_SelectedIndexChanged
            End If
            If DR3.Item("ProductName") IsNot DBNull.Value Then
                ' Setting the name fires txtname_TextChanged, which copies it into the print name;
                ' the stored print name is applied afterwards and wins.
                ServiceNameTextBox.Text = DR3.Item("ProductName").ToString
                _oldname = DR3.Item("ProductName").ToString
                Me.Text = _oldname & " - " & "Service Details"
            End If
            If DR3.Item("ProductCode") IsNot DBNull.Value Then
                ProductCodeTextBox.Text = DR3.Item("ProductCode").ToString
            End If
            If DR3.Item("PrintName") IsNot DBNull.Value Then
                PrintNameTextBox.Text = DR3.Item("PrintName").ToString
            End If
            If DR3.Item("SalePrice") IsNot DBNull.Value Then
                ' Stored prices are converted from their text to Decimal and shown through
                ' AppUtilities.FormatAmount.
                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(DR3.Item("SalePrice").ToString))
            End If
            If DR3.Item("SalePrice2") IsNot DBNull.Value Then
                SalePrice2 = AppUtilities.FormatAmount(CDec(DR3.Item("SalePrice2").ToString))
            End If
            If DR3.Item("SalePrice3") IsNot DBNull.Value Then
                SalePrice3 = AppUtilities.FormatAmount(CDec(DR3.Item("SalePrice3").ToString))
            End If
            If DR3.Item("MinSalePrice") IsNot DBNull.Value Then
                MinSalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(DR3.Item("MinSalePrice").ToString))
            End If
            If DR3.Item("HSN") IsNot DBNull.Value Then
                HsnCodeTextBox.Text = DR3.Item("HSN").ToString
            End If
            If DR3.Item("CGSTRate") IsNot DBNull.Value Then
                ' Setting CGST fires txtcgstrate_TextChanged, which derives SGST and IGST; the
                ' stored SGST and IGST values loaded next replace those derived ones.
                CgstRateTextBox.Text = AppUtilities.FormatAmount(CDec(Val(DR3.Item("CGSTRate").ToString)))
            End If
            If DR3.Item("SGSTRate") IsNot DBNull.Value Then
                SgstRateTextBox.Text = AppUtilities.FormatAmount(CDec(Val(DR3.Item("SGSTRate").ToString)))
            End If
            If DR3.Item("IGSTRate") IsNot DBNull.Value Then
                IgstRateTextBox.Text = AppUtilities.FormatAmount(CDec(Val(DR3.Item("IGSTRate").ToString)))
            End If
            If DR3.Item("CessRate") IsNot DBNull.Value Then
                CessTextBox.Text = AppUtilities.FormatAmount(CDec(Val(DR3.Item("CessRate").ToString)))
            Else
                CessTextBox.Text = "0"
            End If
            If DR3.Item("SaleDiscount") IsNot DBNull.Value Then
                SaleDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(DR3.Item("SaleDiscount").ToString))
            End If
            If DR3.Item("Description") IsNot DBNull.Value Then
                DescriptionTextBox.Text = DR3.Item("Description").ToString
            End If
            If DR3.Item("PrintDesc") IsNot DBNull.Value Then
                ' The stored value is used directly as a Boolean condition.
                If DR3.Item("PrintDesc") Then
                    PrintDescriptionCheckBox.Checked = True
                Else
                    PrintDescriptionCheckBox.Checked = False
                End If
            Else
                PrintDescriptionCheckBox.Checked = False
            End If
        End If
        DR3.Close()
        CN1.Close()
        GroupComboBox.Focus()
    End Sub
    ''' <summary>
    ''' Every change to the service name rewrites the print name, so a custom print name must be
    ''' typed after the service name.
    ''' </summary>
    Private Sub txtname_TextChanged(sender As Object, e As EventArgs) Handles ServiceNameTextBox.TextChanged
        PrintNameTextBox.Text = Trim(ServiceNameTextBox.Text)
    End Sub
    Private Sub LoadGroup()
        ' Detached while binding because setting DataSource selects a row and would raise
        ' SelectedIndexChanged, loading GST rates for a group the user never picked. Clearing Text
        ' afterwards leaves no group selected.
        RemoveHandler GroupComboBox.SelectedIndexChanged, AddressOf cmbgroup_SelectedIndexChanged
        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "GroupName"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.Text = ""
        AddHandler GroupComboBox.SelectedIndexChanged, AddressOf cmbgroup_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Limits the price to digits, control keys and one dot, with at most two decimals. Example:
    ''' with "12.50" the dot is at index 2 and the length is 5, so 5 - 2 = 3. A digit typed after
    ''' the dot is refused, while a digit typed before it (caret at 0 or 1) is still accepted.
    ''' Pasted text does not pass through KeyPress.
    ''' </summary>
    Private Sub txtsaleprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        'Accept only numeric value in Tax% on Sales textbox.
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If SalePriceTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If SalePriceTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            If SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same digit, single-dot and two-decimal rules as the sale price box.
    ''' </summary>
    Private Sub txtminsaleprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceTextBox.KeyPress
        'Accept only numeric value in Tax% on Sales textbox.
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If MinSalePriceTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If MinSalePriceTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            If MinSalePriceTextBox.SelectionStart > MinSalePriceTextBox.Text.IndexOf(".") AndAlso MinSalePriceTextBox.Text.Length - MinSalePriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rules again, for the sale discount.
    ''' </summary>
    Private Sub txtsalediscount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SaleDiscountTextBox.KeyPress
        'Accept only numeric value in Tax% on Sales textbox.
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If SaleDiscountTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If SaleDiscountTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            If SaleDiscountTextBox.SelectionStart > SaleDiscountTextBox.Text.IndexOf(".") AndAlso SaleDiscountTextBox.Text.Length - SaleDiscountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Save flow: entry checks, normalisation of text, required-field check, code, name and group
    ''' checks, an optional HSN warning, permission and confirmation, then one INSERT or UPDATE in a
    ''' transaction. Each failed check shows a message or error icon and returns without writing.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Adding a new service is refused with the limit message when both
        ' AccessControl.IsAdminMode and IsAccountant() return True; updates are not affected.
        If ServiceId = String.Empty AndAlso AccessControl.IsAdminMode AndAlso AccessControl.IsAccountant() Then
            MessageBox.Show("Oops!! It seems that you have exceeded item limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When called from the item search form, the Add or Update right is checked up front,
        ' judged by whether that form has a selected item id.
        If My.Forms.ItemSearchForm._selectedItemId = String.Empty And _frmname = "Item Search" AndAlso UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) ' Show permission message if not permitted
            Exit Sub
        End If

        If My.Forms.ItemSearchForm._selectedItemId <> String.Empty And _frmname = "Item Search" AndAlso UserRights.IsAllowed("item_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) ' Show permission message if not permitted
            Exit Sub
        End If
        Dim group As String
        Dim servicename As String
        Dim productcode As String
        Dim printname As String
        Dim saleprice As String
        Dim minsaleprice As String
        Dim hsn As String
        Dim cgstrate As String
        Dim sgstrate As String
        Dim igstrate As String
        Dim cessrate As String
        Dim saleDiscount As String
        Dim description As String
        Dim PrintDesc As Boolean = False

        ' Names are trimmed and title-cased, and codes upper-cased, in the controls themselves
        ' before validation, so both the checks and the saved values see the normalised text.
        GroupComboBox.Text = AppUtilities.ToTitleCase(Trim(GroupComboBox.Text))
        ServiceNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ServiceNameTextBox.Text))
        PrintNameTextBox.Text = AppUtilities.ToTitleCase(Trim(PrintNameTextBox.Text))
        HsnCodeTextBox.Text = HsnCodeTextBox.Text.ToUpper
        ProductCodeTextBox.Text = ProductCodeTextBox.Text.ToUpper
        ' Group, name, print name, sale price and CGST are required. On a miss the matching error
        ' icons are shown. The message and early exit happen only with ConfirmActions on, but the
        ' write sits in the Else branch, so nothing is saved either way.
        If Trim(GroupComboBox.Text) = "" OrElse Trim(ServiceNameTextBox.Text) = "" OrElse Trim(PrintNameTextBox.Text) = "" OrElse Trim(SalePriceTextBox.Text) = "" OrElse Trim(CgstRateTextBox.Text) = "" Then
            If Trim(GroupComboBox.Text) = "" Then
                GroupErrorIcon.Visible = True
            Else
                GroupErrorIcon.Visible = False
            End If
            If Trim(ServiceNameTextBox.Text) = "" Then
                ServiceNameErrorIcon.Visible = True
            Else
                ServiceNameErrorIcon.Visible = False
            End If
            If Trim(PrintNameTextBox.Text) = "" Then
                PrintNameErrorIcon.Visible = True
            Else
                PrintNameErrorIcon.Visible = False
            End If
            If Trim(SalePriceTextBox.Text) = "" Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If
            If Trim(CgstRateTextBox.Text) = "" Then
                GstErrorIcon.Visible = True
            Else
                GstErrorIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            GroupErrorIcon.Visible = False
            ServiceNameErrorIcon.Visible = False
            PrintNameErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False
            GstErrorIcon.Visible = False
            ' The product code is optional; when given, it must not belong to another non-deleted
            ' product, with the row being edited excluded.
            If Trim(ProductCodeTextBox.Text) <> "" Then
                If ProductCodeExists(Trim(ProductCodeTextBox.Text)) Then
                    MessageBox.Show("Item Code Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ProductCodeErrorIcon.Visible = True
                    ProductCodeTextBox.Focus()
                    Exit Sub
                Else
                    ProductCodeErrorIcon.Visible = False
                End If
            End If
            ' The name must be unique among non-deleted products, again excluding the row being
            ' edited.
            If ProductNameExists(Trim(ServiceNameTextBox.Text)) Then
                MessageBox.Show("Service Name Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ServiceNameErrorIcon.Visible = True
                ServiceNameTextBox.Focus()
                Exit Sub
            Else
                ServiceNameErrorIcon.Visible = False
            End If
            ' The typed group must match a GroupMaster row exactly, since the saved value is that
            ' row's Id.
            If GroupExists(Trim(GroupComboBox.Text)) = False Then
                MessageBox.Show("Invalid Group Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GroupErrorIcon.Visible = True
                GroupComboBox.Focus()
                Exit Sub
            Else
                ServiceNameErrorIcon.Visible = False
            End If
            ' An HSN code missing from PairTable only warns, and only when that table has been
            ' populated; answering Yes saves it anyway.
            If Trim(HsnCodeTextBox.Text) <> "" Then
                If PairTable.IsPopulated AndAlso PairTable.HasKey(Trim(HsnCodeTextBox.Text)) = False Then
                    If MessageBox.Show(String.Format("Oops!! It seems that entered HSN/SAC code is invalid. Do you want to continue?", ""), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        HsnCodeTextBox.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' Edit mode needs the Update right and add mode needs the Add right; the confirmation
            ' prompt appears only when ConfirmActions is on.
            If ServiceId <> String.Empty Then
                If UserRights.IsAllowed("item_master", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) ' Show permission message if not permitted
                    Exit Sub
                Else
                    'Ask confirmation from user for update
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show(String.Format("Are you sure to update service '{0}'?", _oldname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub ' Update Confirm
                    End If
                End If
            Else
                If UserRights.IsAllowed("item_master", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) ' Show permission message if not permitted
                    Exit Sub
                Else
                    'Ask confirmation from user for save
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        If MessageBox.Show(String.Format("Are you sure to add service '{0}'?", Trim(ServiceNameTextBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub ' Save Confirm
                    End If
                End If
            End If

            ' The group is stored as the GroupMaster Id looked up by name, not as the name itself.
            group = GetGroupId(Trim(GroupComboBox.Text))
            servicename = Trim(ServiceNameTextBox.Text)
            productcode = Trim(ProductCodeTextBox.Text)
            printname = Trim(PrintNameTextBox.Text)
            saleprice = Trim(SalePriceTextBox.Text)
            minsaleprice = Trim(MinSalePriceTextBox.Text)
            hsn = Trim(HsnCodeTextBox.Text)
            ' Tax rates pass through Val, so the stored string is Val's Double converted to text;
            ' for example "9.00" becomes "9" and a blank rate becomes "0".
            cgstrate = Val(Trim(CgstRateTextBox.Text))
            sgstrate = Val(Trim(SgstRateTextBox.Text))
            igstrate = Val(Trim(IgstRateTextBox.Text))
            cessrate = Val(Trim(CessTextBox.Text))
            saleDiscount = Trim(SaleDiscountTextBox.Text)
            description = Trim(DescriptionTextBox.Text)
            If PrintDescriptionCheckBox.Checked Then
                PrintDesc = True
            Else
                PrintDesc = False
            End If

            ' A blank, zero or negative discount is saved as NULL; for example "0.00" converts to
            ' 0 and is cleared.
            If Trim(SaleDiscountTextBox.Text) = "" Then
                saleDiscount = String.Empty
            Else
                If CType(saleDiscount, Decimal) <= 0 Then
                    saleDiscount = String.Empty
                End If
            End If

            ' Falls back to the service name when the print name is empty.
            If printname = "" Then
                printname = servicename
            End If

            Dim strProduct As String = String.Empty
            ' UPDATE leaves Type and UoM untouched and reuses the @CreatedBy and @CreatedOn values
            ' for UpdatedBy and UpdatedOn. INSERT fixes Type to "Service" and UoM to "NOS".
            If ServiceId <> String.Empty Then
                strProduct = "Update ProductMaster set GroupName = @Group, ProductCode = @ProductCode, ProductName = @ProductName, PrintName = @PrintName, SalePrice = @SalePrice, SalePrice2 = @SalePrice2, SalePrice3 = @SalePrice3, MinSalePrice = @MinSalePrice, HSN = @HSN, CGSTRate = @CGSTRate, SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, CessRate = @CessRate, SaleDiscount = @SaleDiscount, Description = @Description, PrintDesc = @PrintDesc, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            Else
                strProduct = "INSERT INTO ProductMaster (GroupName, Type, ProductCode, ProductName, PrintName, UoM, SalePrice, SalePrice2, SalePrice3, MinSalePrice, HSN, CGSTRate, SGSTRate, IGSTRate, CessRate, SaleDiscount, Description, PrintDesc, CreatedBy, CreatedOn) "
                strProduct &= "VALUES (@Group, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @SalePrice, @SalePrice2, @SalePrice3, @MinSalePrice, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @SaleDiscount, @Description, @PrintDesc, @CreatedBy, @CreatedOn)"
            End If
            ' use new SqlConnection and SqlCommand inside a Using block
            Using connection = New SqlCeConnection(CS1)
                ' The write uses its own connection rather than CN1, so it does not depend on
                ' whether the lookup helpers left CN1 open or closed.
                connection.Open()
                ' transaction begin
                Dim tran As SqlCeTransaction = connection.BeginTransaction()
                ' create command to execute in the transaction
                Using com = New SqlCeCommand()
                    With com
                        ' assign connection to command
                        .Transaction = tran
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = strProduct
                        ' set values to the params
                        .Parameters.AddWithValue("@Id", ServiceId)
                        .Parameters.AddWithValue("@Group", group)
                        .Parameters.AddWithValue("@Type", "Service")
                        .Parameters.AddWithValue("@ProductName", servicename)
                        .Parameters.AddWithValue("@ProductCode", productcode)
                        .Parameters.AddWithValue("@PrintName", printname)
                        .Parameters.AddWithValue("@UoM", "NOS")
                        ' Empty text becomes DBNull, so optional prices, discount and description
                        ' are stored as NULL rather than as empty strings.
                        If saleprice = "" Then
                            .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SalePrice", saleprice)
                        End If
                        If SalePrice2 = "" Then
                            .Parameters.AddWithValue("@SalePrice2", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SalePrice2", SalePrice2)
                        End If
                        If SalePrice3 = "" Then
                            .Parameters.AddWithValue("@SalePrice3", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SalePrice3", SalePrice3)
                        End If
                        If minsaleprice = "" Then
                            .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@MinSalePrice", minsaleprice)
                        End If
                        .Parameters.AddWithValue("@HSN", hsn)
                        .Parameters.AddWithValue("@CGSTRate", cgstrate)
                        .Parameters.AddWithValue("@SGSTRate", sgstrate)
                        .Parameters.AddWithValue("@IGSTRate", igstrate)
                        .Parameters.AddWithValue("@CessRate", cessrate)
                        If saleDiscount = "" Then
                            .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SaleDiscount", saleDiscount)
                        End If

                        If description = "" Then
                            .Parameters.AddWithValue("@Description", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@Description", description)
                        End If
                        .Parameters.AddWithValue("@PrintDesc", PrintDesc)
                        ' The company name from Defaults is recorded as the author, and the
                        ' current local time as the timestamp; on update the same pair fills
                        ' UpdatedBy and UpdatedOn.
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    ' command begin
                    Try
                        ' execute the command
                        com.ExecuteNonQuery()
                        ' commit transaction
                        tran.Commit(CommitMode.Immediate)
                        ' close connection
                        connection.Close()
                        ' The baseline is refreshed after commit so that closing the form next
                        ' does not prompt about the values just saved.
                        Totaldata()
                        'save as close
                        If ServiceId = String.Empty AndAlso _frmname = "Item Search" Then
                            My.Forms.ItemSearchForm.RefreshItems()
                            My.Forms.ItemSearchForm.ShowMessage(String.Format("You successfully added new service '{0}' !!", servicename))
                            DatabaseLogging.LogEvent(String.Format("'{0}' service added successfully", servicename), "User", "Service Save 1")
                            My.Forms.ItemSearchForm.Focus()
                            Me.Close()
                        ElseIf ServiceId <> String.Empty AndAlso _frmname = "Item Search" Then
                            My.Forms.ItemSearchForm.RefreshItems()
                            ' Update messages use the name as it was loaded, not the edited one.
                            My.Forms.ItemSearchForm.ShowMessage(String.Format("You successfully updated service '{0}' !!", _oldname))
                            DatabaseLogging.LogEvent(String.Format("'{0}' service updated successfully", _oldname), "User", "Service Save 2")
                            My.Forms.ItemSearchForm.Focus()
                            Me.Close()
                        Else
                            MessageBox.Show(String.Format("Service '{0}' {1} Successfully", servicename, If(ServiceId = String.Empty, "Added", "Updated")), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Service '{0}' {1} successfully", servicename, If(ServiceId = String.Empty, "added", "updated")), "User", "Service Save 3")
                            If _closeonsave = True Then
                                Me.Close()
                            End If
                            'Reset and clear for data entry
                            resetandclearform()
                            GroupComboBox.Focus()
                            ' The baseline is retaken on the cleared form, so a blank form counts
                            ' as unchanged.
                            Totaldata()
                        End If
                    Catch ex As Exception
                        ' Display the error
                        Try
                            ' If the rollback itself fails, that failure is logged and reported
                            ' and the method returns, so the original exception is not logged.
                            tran.Rollback()
                        Catch rex As Exception
                            DatabaseLogging.LogEvent(rex.ToString.Substring(0, 250), "Error", "Service Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        ' close connection
                        If CN1.State = ConnectionState.Open Then
                            CN1.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Service Save")
                    End Try
                End Using
            End Using
        End If
    End Sub
    ''' <summary>
    ''' SalePrice2 and SalePrice3 are cleared too, so the next item does not inherit the catalog
    ''' prices, and so is the id of a service opened for editing, so the next item is added as new.
    ''' </summary>
    Private Sub resetandclearform()
        ServiceId = String.Empty
        Me.Text = "Add New Service"
        SaveButton.Text = "Save"
        GroupComboBox.Text = ""
        ' Clearing the name also clears the print name through txtname_TextChanged.
        ServiceNameTextBox.Text = ""
        PrintNameTextBox.Text = ""
        SalePriceTextBox.Text = ""
        MinSalePriceTextBox.Text = ""
        HsnCodeTextBox.Text = ""
        ' Clearing CGST fires its TextChanged handler, which sets SGST and IGST to "0" before they
        ' are cleared on the next lines.
        CgstRateTextBox.Text = ""
        SgstRateTextBox.Text = ""
        IgstRateTextBox.Text = ""
        CessTextBox.Text = ""
        SaleDiscountTextBox.Text = ""
        DescriptionTextBox.Text = ""
        ProductCodeTextBox.Text = ""
        PrintDescriptionCheckBox.Checked = False
        SalePrice2 = String.Empty
        SalePrice3 = String.Empty
    End Sub
    ''' <summary>
    ''' Returns True when another non-deleted product already uses the name. In edit mode the row
    ''' with ServiceId is excluded, so a product can keep its own name. The shared CN1 is opened
    ''' here and closed on both return paths.
    ''' </summary>
    Public Function ProductNameExists(ByVal productname As String) As Boolean
        CN1.Open()
        Dim Sql As String
        If ServiceId <> String.Empty Then
            Sql = "select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0 and Not Id = @Id"
        Else
            Sql = "select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0"
        End If
        Dim cmd As SqlCeCommand = New SqlCeCommand(Sql, CN1)
        cmd.Parameters.AddWithValue("ProductName", productname)
        If ServiceId <> String.Empty Then
            cmd.Parameters.AddWithValue("Id", ServiceId)
        End If
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            CN1.Close()
            Return True
        Else
            dr.Close()
            CN1.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Exact-match lookup on GroupMaster; returns True when at least one row has the name.
    ''' </summary>
    Public Function GroupExists(ByVal groupname As String) As Boolean
        CN1.Open()
        Dim Sql As String = "select GroupName from GroupMaster where GroupName = @GroupName"
        Dim cmd As SqlCeCommand = New SqlCeCommand(Sql, CN1)
        cmd.Parameters.AddWithValue("GroupName", groupname)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            CN1.Close()
            Return True
        Else
            dr.Close()
            CN1.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same pattern as ProductNameExists, applied to the product code.
    ''' </summary>
    Public Function ProductCodeExists(ByVal productcode As String) As Boolean
        CN1.Open()
        Dim Sql As String
        If ServiceId <> String.Empty Then
            Sql = "Select ProductCode from ProductMaster where ProductCode = @ProductCode and Not Id = @Id and Deleted = 0"
        Else
            Sql = "Select ProductCode from ProductMaster where ProductCode = @ProductCode and Deleted = 0"
        End If
        Dim cmd As SqlCeCommand = New SqlCeCommand(Sql, CN1)
        cmd.Parameters.AddWithValue("ProductCode", productcode)
        cmd.Parameters.AddWithValue("Id", ServiceId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            CN1.Close()
            Return True
        Else
            dr.Close()
            CN1.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the Id of the group with the given name, or an empty string when no row matches or
    ''' the Id is NULL; the parameter variable is reused to hold the result.
    ''' </summary>
    Public Function GetGroupId(ByVal groupName As String) As String
        CN1.Open()
        Dim Sql As String = "select Id from GroupMaster where GroupName = @GroupName"
        Dim cmd As SqlCeCommand = New SqlCeCommand(Sql, CN1)
        cmd.Parameters.AddWithValue("GroupName", groupName)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("Id") IsNot DBNull.Value Then
                groupName = dr.Item("Id").ToString
            Else
                groupName = String.Empty
            End If
        Else
            groupName = String.Empty
        End If
        dr.Close()
        CN1.Close()
        Return groupName
    End Function
    ''' <summary>
    ''' Escape closes the form, returning focus to the owner when it is the product search form;
    ''' Ctrl+S runs the same path as clicking Save. Closing can still be cancelled by the
    ''' unsaved-change prompt.
    ''' </summary>
    Private Sub frmservicemaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmsearchproduct" Then
                My.Forms.ItemSearchForm.Focus()
            End If
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies a group's HSN code and tax rates into the form. A NULL HSN clears its box, NULL rates
    ''' leave their boxes as they are, and an unknown group clears all five.
    ''' </summary>
    Private Sub LoadGSTRates(ByVal groupName As String)
        CN1.Open()
        Dim CS3 As String = "select HSNCode, CGSTRate, SGSTRate, IGSTRate, CessRate from GroupMaster where GroupName = @GroupName"
        Dim CM3 As SqlCeCommand = New SqlCeCommand(CS3, CN1)
        CM3.Parameters.AddWithValue("@GroupName", groupName)
        Dim DR3 As SqlCeDataReader = CM3.ExecuteReader
        If DR3.Read Then
            If DR3.Item("HSNCode") IsNot DBNull.Value Then
                HsnCodeTextBox.Text = DR3.Item("HSNCode").ToString
            Else
                HsnCodeTextBox.Text = ""
            End If
            If DR3.Item("CGSTRate") IsNot DBNull.Value Then
                ' Setting CGST derives SGST and IGST through its TextChanged handler; the group's
                ' own SGST and IGST then overwrite those derived values.
                CgstRateTextBox.Text = DR3.Item("CGSTRate").ToString
            End If
            If DR3.Item("SGSTRate") IsNot DBNull.Value Then
                SgstRateTextBox.Text = DR3.Item("SGSTRate").ToString
            End If
            If DR3.Item("IGSTRate") IsNot DBNull.Value Then
                IgstRateTextBox.Text = DR3.Item("IGSTRate").ToString
            End If
            If DR3.Item("CessRate") IsNot DBNull.Value Then
                CessTextBox.Text = DR3.Item("CessRate").ToString
            End If
        Else
            HsnCodeTextBox.Text = ""
            CgstRateTextBox.Text = ""
            SgstRateTextBox.Text = ""
            IgstRateTextBox.Text = ""
            CessTextBox.Text = ""
        End If
        DR3.Close()
        CN1.Close()
    End Sub
    ''' <summary>
    ''' Runs only while the handler is attached; LoadGroup and EditLoad detach it so group rates are
    ''' not loaded during binding or editing.
    ''' </summary>
    Private Sub cmbgroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupComboBox.SelectedIndexChanged
        If Trim(GroupComboBox.Text) <> "" Then
            LoadGSTRates(Trim(GroupComboBox.Text))
        End If
    End Sub
    ''' <summary>
    ''' Same character rules as the price boxes but with no caret check: once the text has two
    ''' decimals, such as "9.25", no further digit is accepted anywhere in the box.
    ''' </summary>
    Private Sub txtcgstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CgstRateTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If CgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If CgstRateTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            If CgstRateTextBox.Text.Length - CgstRateTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' IGST and SGST keep only the digit and single-dot rules, with no decimal limit.
    ''' </summary>
    Private Sub txtigstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles IgstRateTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If IgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtsgstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SgstRateTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If SgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtcess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And CStr(e.KeyChar) <> "." Then e.Handled = True
        If CessTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If CessTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            If CessTextBox.Text.Length - CessTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' SGST mirrors CGST and IGST doubles it; for example a CGST of 9 gives SGST 9 and IGST 18. The
    ''' Decimal results are turned into text implicitly.
    ''' </summary>
    Private Sub txtcgstrate_TextChanged(sender As Object, e As EventArgs) Handles CgstRateTextBox.TextChanged
        SgstRateTextBox.Text = CType(Val(CgstRateTextBox.Text), Decimal) * 1
        IgstRateTextBox.Text = CType(Val(CgstRateTextBox.Text), Decimal) * 2
        ' When CGST reads as zero, for example blank or ".", both derived boxes are set to "0".
        If Val(CgstRateTextBox.Text) * 2 = 0 Then
            IgstRateTextBox.Text = "0"
            SgstRateTextBox.Text = "0"
        End If
        ' A rate above 100 is reset to 100, giving SGST 100 and IGST 200. The reset re-enters this
        ' handler, which then stops because 100 is not above 100.
        If Val(CgstRateTextBox.Text) > 100 Then
            CgstRateTextBox.Text = "100"
            CgstRateTextBox.Select(CgstRateTextBox.Text.Length, 0)
            SgstRateTextBox.Text = CType(Val(CgstRateTextBox.Text), Decimal) * 1
            IgstRateTextBox.Text = CType(Val(CgstRateTextBox.Text), Decimal) * 2
        End If
    End Sub
    ''' <summary>
    ''' Title-cases the name on leaving the box; the new text also flows to the print name.
    ''' </summary>
    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles ServiceNameTextBox.LostFocus
        ServiceNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ServiceNameTextBox.Text))
    End Sub
    Private Sub txtprintname_LostFocus(sender As Object, e As EventArgs) Handles PrintNameTextBox.LostFocus
        PrintNameTextBox.Text = AppUtilities.ToTitleCase(Trim(PrintNameTextBox.Text))
    End Sub
    ''' <summary>
    ''' Compares the current field text with the baseline. If they differ, the user must confirm
    ''' discarding, and No cancels the close. If they match, focus returns to the product search
    ''' form when it is the owner.
    ''' </summary>
    Private Sub frmservicemaster_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Currentdata()
        If AppUtilities.AreStringBuildersDifferent(sbOriginal, sbCurrent) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmsearchproduct" Then
                My.Forms.ItemSearchForm.Focus()
            End If
        End If
        ServiceId = Nothing
        sbCurrent = Nothing
        sbOriginal = Nothing
    End Sub

    Private Sub frmservicemaster_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        MyBase.Dispose()
    End Sub

    Private Sub txthsn_LostFocus(sender As Object, e As EventArgs) Handles HsnCodeTextBox.LostFocus
        HsnCodeTextBox.Text = HsnCodeTextBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Shows the characters left out of 250: green up to 150 typed, orange from 151 to 199 and red
    ''' from 200. For example, 180 characters shows "70 chars" in orange.
    ''' </summary>
    Private Sub txtdesc_TextChanged(sender As Object, e As EventArgs) Handles DescriptionTextBox.TextChanged
        CharactersLeftLabel.Text = CStr(250 - DescriptionTextBox.TextLength) + " chars"
        If DescriptionTextBox.TextLength > 150 And DescriptionTextBox.TextLength < 200 Then
            CharactersLeftLabel.ForeColor = System.Drawing.Color.Orange
        End If
        If DescriptionTextBox.TextLength >= 200 Then
            CharactersLeftLabel.ForeColor = System.Drawing.Color.Red
        End If
        If DescriptionTextBox.TextLength <= 150 Then
            CharactersLeftLabel.ForeColor = System.Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' On leaving the group box, an existing group fills the tax fields only when CGST is still
    ''' empty, so rates the user typed are kept.
    ''' </summary>
    Private Sub cmbgroup_Leave(sender As Object, e As EventArgs) Handles GroupComboBox.Leave
        If Trim(GroupComboBox.Text) <> "" Then
            GroupComboBox.Text = AppUtilities.ToTitleCase(Trim(GroupComboBox.Text))
            If DatabaseChecks.GroupNameExists(Trim(GroupComboBox.Text)) Then
                If CgstRateTextBox.Text = "" Then
                    LoadGSTRates(Trim(GroupComboBox.Text))
                End If
            Else
                ' A new group name asks first, then needs the Add right, and then opens the group
                ' form with the name passed through DashboardForm.
                If MessageBox.Show(String.Format("You entered a new group name '{0}' which does not exist in database. Do you like to add new group?", Trim(GroupComboBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    GroupComboBox.Text = ""
                    GroupComboBox.Focus()
                    Exit Sub
                Else
                    If UserRights.IsAllowed("item_master", "Add") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) ' Show permission message if not permitted
                        GroupComboBox.Text = ""
                        GroupComboBox.Focus()
                        Exit Sub
                    End If
                    ' This code treats DocumentType "Group Added" after the dialog closes as
                    ' success, and reads the saved name back from DocumentNumber.
                    My.Forms.DashboardForm.DocumentType = "Group"
                    My.Forms.DashboardForm.DocumentNumber = Trim(GroupComboBox.Text)
                    Dim newgroupwindow As New GroupMasterForm
                    newgroupwindow.ShowDialog()
                    If My.Forms.DashboardForm.DocumentType = "Group Added" Then
                        GroupComboBox.Text = My.Forms.DashboardForm.DocumentNumber
                        My.Forms.DashboardForm.DocumentNumber = String.Empty
                        My.Forms.DashboardForm.DocumentType = String.Empty
                    End If
                    ' LoadGroup rebinds the list to include the new group but clears the text, so
                    ' the name is saved first and put back before the rates load. If the group
                    ' still does not exist, the box is cleared.
                    If DatabaseChecks.GroupNameExists(Trim(GroupComboBox.Text)) Then
                        Dim GroupName As String = Trim(GroupComboBox.Text)
                        LoadGroup()
                        GroupComboBox.Text = GroupName
                        LoadGSTRates(Trim(GroupComboBox.Text))
                    Else
                        GroupComboBox.Text = ""
                        GroupComboBox.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtproductcode_Leave(sender As Object, e As EventArgs) Handles ProductCodeTextBox.Leave
        ProductCodeTextBox.Text = ProductCodeTextBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Opens the price catalog with the three current prices; only an OK result copies them back,
    ''' so cancelling keeps the form's prices.
    ''' </summary>
    Private Sub ImageCatalog_Click(sender As Object, e As EventArgs) Handles ImageCatalogButton.Click
        Dim salecatalogwindow As New PriceCatalogForm
        salecatalogwindow.SalePriceBox.Text = Trim(SalePriceTextBox.Text)
        salecatalogwindow.SalePrice2Box.Text = SalePrice2
        salecatalogwindow.SalePrice3Box.Text = SalePrice3
        If salecatalogwindow.ShowDialog() = DialogResult.OK Then
            SalePriceTextBox.Text = salecatalogwindow.SalePriceBox.Text
            SalePrice2 = salecatalogwindow.SalePrice2Box.Text
            SalePrice3 = salecatalogwindow.SalePrice3Box.Text
        End If
        SalePriceTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Cess above 100 is reset to 100 with the caret moved to the end; the reset re-fires this
    ''' handler, which then leaves 100 alone.
    ''' </summary>
    Private Sub txtcess_TextChanged(sender As Object, e As EventArgs) Handles CessTextBox.TextChanged
        If Val(CessTextBox.Text) > 100 Then
            CessTextBox.Text = "100"
            CessTextBox.Select(CessTextBox.Text.Length, 0)
        End If
    End Sub
End Class
