' Prepares the supplier credit note form when it loads and fills its lookup lists and item entry
' fields. InitializeForm reads dashboard and Defaults settings to pick labels, the note type and
' which controls are enabled. It then builds two in-memory tables, binds the combo boxes, and
' either recalculates GST columns for a new note or loads the note whose number the dashboard
' passed in. LoadProductById and LoadProductByName read one ProductMaster row through the shared
' Connection to fill unit, price and rates, and work out the line total the same way
' OnQuantityChanged does. Handlers are detached while combos are bound or set in code, so their
' change events run only for later selections.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing

Partial Public Class SupplierCreditNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer controls are declared WithEvents so the Handles clauses below, such as the one for
    ''' TcsComboBox, can bind to them.
    ''' </summary>
    Friend WithEvents CessColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceTextBox As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents QuantityTextBox As Windows.Forms.TextBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents GroupBox4 As Windows.Forms.GroupBox
    Friend WithEvents RemarksTextBox As Windows.Forms.TextBox
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents SaveButton As Windows.Forms.Button
    Friend WithEvents CalcButton As Windows.Forms.Button
    Friend WithEvents ReminderButton As Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemGrid As Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyParticularMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label41 As Windows.Forms.Label
    Friend WithEvents TcsComboBox As Windows.Forms.ComboBox


    ''' <summary>
    ''' Runs on Load, and its order matters: tables and lookups are built before the state is
    ''' preselected and before an existing note is loaded.
    ''' </summary>
    Private Sub InitializeForm(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' When the user right "global_date_lock" allows "View", the note date is fixed and the
        ' picker is disabled.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        Me.SuspendLayout()


        ' Any SerialLabel value not matched here, including an empty one, gives the label "Serial
        ' No.".
        Select Case Defaults.SerialLabel
            Case "Part No"
                TaggingTextLabel.Text = "Part No."
            Case "Barcode"
                TaggingTextLabel.Text = "Barcode"
            Case "Batch No"
                TaggingTextLabel.Text = "Batch No."
            Case Else
                TaggingTextLabel.Text = "Serial No."
        End Select
        SetCompanyLabels()
        Me.Text = "Unsaved Supplier Credit Note"
        DocTaxMethod = My.Forms.DashboardForm.DefaultTaxMethod
        ' Both tables are created before UpdateGstColumns or LoadCreditNote are called below, so
        ' those calls find their columns in place.
        CreateItemsTable()

        CreateTaxTable()

        ' OnNoteTypeChanged is detached while SelectedIndex is set, so the setup choice does not
        ' run it; NoteType is assigned directly instead. The indexes assume TypeComboBox lists Non
        ' GST, GST and Bill of Supply in that order.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
                TypeComboBox.SelectedIndex = 1
                NoteType = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
                TypeComboBox.SelectedIndex = 2
                NoteType = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
                TypeComboBox.SelectedIndex = 0
                NoteType = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnNoteTypeChanged
        End Select


        ' Controls that are disabled are also taken out of the tab order so keyboard entry skips
        ' them.
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            CessComboBox.Enabled = True
            CessComboBox.TabStop = True
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
        End If
        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            ItemTaxComboBox.Enabled = True
            ItemTaxComboBox.TabStop = True
        Else
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        ' States are bound here before StateComboBox.Text is set further down, so that text can
        ' match an item in the bound list.
        LoadProductNames()
        LoadStates()
        LoadSuppliers()
        LoadUnits()
        LoadCessRates()
        LoadTaxRates()
        ' With Defaults.ShowLogo set, the unit cannot be picked by the user; the Simple style
        ' drops the drop-down list and only shows the text.
        If Defaults.ShowLogo Then
            UomComboBox.Enabled = False
            UomComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If
        If Defaults.ShowTax Then
            Label41.Visible = True
            TcsComboBox.Visible = True
        Else
            Label41.Visible = False
            TcsComboBox.Visible = False
        End If
        If Defaults.ShowTax Then
            LoadTcsRates()
        End If

        ' A non-empty Defaults.SmtpHost is written into the state box with OnStateChanged
        ' detached, so IsSameState is not recomputed at this point.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        ' Grid columns are defined by hand rather than generated from the bound table, and each
        ' row is 30 pixels tall.
        ItemsGridView.AutoGenerateColumns = False
        ItemsGridView.RowTemplate.MinimumHeight = 30
        ItemsGridView.RowTemplate.Height = 30
        ' An empty DocumentNumber means a new note. Otherwise the number is copied and then
        ' cleared on the dashboard, so a later load of this form starts as a new note.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            UpdateGstColumns()
        Else
            CreditNoteRef = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadCreditNote(CreditNoteRef)
        End If

        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadioButton.Checked = True
        Else
            TaggingRadioButton.Checked = True
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Schema of the line items table. Qty, TotalPrice and the rates are kept as strings, while
    ''' PurchasePrice is Decimal. Calling this twice would throw, because a DataTable rejects
    ''' duplicate column names.
    ''' </summary>
    Private Sub CreateItemsTable()
        _itemsTable.Columns.Add("Id", GetType(Integer))
        _itemsTable.Columns.Add("ItemId", GetType(Integer))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("UoM", GetType(String))
        _itemsTable.Columns.Add("Qty", GetType(String))
        _itemsTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _itemsTable.Columns.Add("TotalPrice", GetType(String))
        _itemsTable.Columns.Add("CgstRate", GetType(String))
        _itemsTable.Columns.Add("SgstRate", GetType(String))
        _itemsTable.Columns.Add("IgstRate", GetType(String))
        _itemsTable.Columns.Add("CessRate", GetType(String))
        _itemsTable.Columns.Add("DiscountPercent", GetType(String))
        _itemsTable.Columns.Add("Description", GetType(String))
        _itemsTable.Columns.Add("ItemNameDescription", GetType(String))
    End Sub

    ''' <summary>
    ''' Columns for the tax summary rows held in _itemsView, with only Amount typed as Decimal.
    ''' </summary>
    Private Sub CreateTaxTable()
        _itemsView.Columns.Add("Type", GetType(String))
        _itemsView.Columns.Add("GstPercent", GetType(String))
        _itemsView.Columns.Add("Text", GetType(String))
        _itemsView.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub SetCompanyLabels()
        SignLabel1.Text = Defaults.CurrencySymbol
        SignLabel2.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Binding a DataSource selects the first row and raises SelectedIndexChanged, so
    ''' OnStateChanged is detached while binding. The text is then cleared, leaving no state chosen.
    ''' </summary>
    Private Sub LoadStates()
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
    End Sub

    Private Sub LoadCessRates()
        ' Value and display use the same column, so the selected value is the rate text as shown.
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub LoadTaxRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Suppliers are shown by CompanyName but carry their Id as the value. The handler is detached
    ''' during binding for the same reason as in LoadStates.
    ''' </summary>
    Private Sub LoadSuppliers()
        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierSelectedIndexChanged
        VendorComboBox.ValueMember = "Id"
        VendorComboBox.DisplayMember = "CompanyName"
        VendorComboBox.DataSource = BillingData.LoadLookupTable("supplier")
        VendorComboBox.Text = ""
        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierSelectedIndexChanged

    End Sub

    Private Sub LoadUnits()

        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' New lines default to the unit "NOS" when that unit is in the bound list.
        UomComboBox.Text = "NOS"
    End Sub

    ''' <summary>
    ''' Loads TCS names newest first (by descending id) and puts a "Select" row with value "0" at
    ''' the top. OnTcsChanged is detached so binding and resetting to index 0 do not call
    ''' UpdateGstColumns.
    ''' </summary>
    Private Sub LoadTcsRates()
        RemoveHandler TcsComboBox.SelectedIndexChanged, AddressOf OnTcsChanged
        Dim da As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim str As String = Nothing

        ' The column is selected twice; the adapter renames the second copy, which is why
        ' DisplayMember is read from Columns(1) instead of being written out.
        str = "SELECT TcsName, TcsName FROM TcsRates order by id desc"
        Connection.Open()
        cmd = New SqlCeCommand(str, Connection)
        da.SelectCommand = cmd
        da.Fill(ds)
        da.Dispose()
        cmd.Dispose()
        Connection.Close()
        Dim dr As DataRow = ds.Tables(0).NewRow()
        dr(0) = "0"
        dr(1) = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)
        TcsComboBox.DataSource = ds.Tables(0)
        TcsComboBox.ValueMember = "TcsName"
        TcsComboBox.DisplayMember = ds.Tables(0).Columns(1).ColumnName
        TcsComboBox.SelectedIndex = 0
        AddHandler TcsComboBox.SelectedIndexChanged, AddressOf OnTcsChanged
    End Sub

    ''' <summary>
    ''' Any TCS choice, including going back to "Select", rebuilds the GST columns.
    ''' </summary>
    Private Sub OnTcsChanged(sender As Object, e As EventArgs) Handles TcsComboBox.SelectedIndexChanged

        UpdateGstColumns()

    End Sub

    ''' <summary>
    ''' Sets IsSameState, which UpdateGstColumns then uses. A known SupplierTaxState is compared
    ''' with the trimmed state text, e.g. "Kerala" against "Kerala " gives True. Without it, the
    ''' untrimmed text is compared with Defaults.SmtpHost.
    ''' </summary>
    Private Sub OnStateChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        If SupplierTaxState <> String.Empty Then
            If SupplierTaxState = Trim(StateComboBox.Text) Then
                IsSameState = True
            Else
                IsSameState = False
            End If
        ElseIf Defaults.SmtpHost = StateComboBox.Text Then
            IsSameState = True
        Else
            IsSameState = False
        End If


        UpdateGstColumns()
    End Sub

    ''' <summary>
    ''' Fills the entry fields from an active, non-deleted product with the given Id. If no row is
    ''' found, the entry fields are cleared instead.
    ''' </summary>
    Private Sub LoadProductById(ByVal itemcode As String)
        Connection.Open()
        Dim catselect As String = "select UoM, PurchasePrice, CessRate from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim sda As New SqlCeCommand(catselect, Connection)
        sda.Parameters.AddWithValue("Id", itemcode)
        Dim reader As SqlCeDataReader = Nothing
        Try
            reader = sda.ExecuteReader
            If reader.Read Then
                If Not reader("UoM") Is DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If

                If Not reader("PurchasePrice") Is DBNull.Value Then
                    PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                End If

                ' An empty quantity becomes 1, so choosing a product always yields a total.
                If Trim(QuantityTextBox.Text) = "" Then
                    QuantityTextBox.Text = "1"
                End If
                Dim totalamount As Decimal = 0
                Dim discountamount As Decimal
                ' Total is quantity times price less a percentage discount. Example: 2 × 150 with
                ' 10 gives 300 − 30 = 270. Val reads only the leading number, so text that does
                ' not start with one counts as 0.
                If Val(QuantityTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
                Else
                    totalamount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)

                    discountamount = 0
                    If Val(ProductDiscTextBox.Text) > 0 Then
                        discountamount = (totalamount * Val(ProductDiscTextBox.Text)) / 100
                    End If
                    totalamount = totalamount - discountamount

                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalamount, 2))

                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
                End If
                ' Cess is copied from the product only when cess is enabled on the dashboard and
                ' the note type text is "GST".
                If My.Forms.DashboardForm.GstCessEnabled = True Then
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        If Not reader("CessRate") Is DBNull.Value Then
                            CessComboBox.Text = Val(reader("CessRate"))
                        End If
                    End If
                End If

            Else
                ' No matching product: the price, quantity, unit, cess and discount fields are
                ' blanked so values from a previous item are not carried over.
                QuantityTextBox.Text = ""
                UomComboBox.Text = ""
                PurchasePriceTextBox.Text = ""
                CessComboBox.Text = ""
                ProductDiscTextBox.Text = ""
            End If
        Finally
            ' The reader, command and shared connection are released even if reading a column
            ' throws.
            If reader IsNot Nothing Then reader.Close()
            sda.Dispose()
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as LoadProductById but matched on exact ProductName, so when names repeat only the
    ''' first row read is used. It also fills the item tax rate for GST notes.
    ''' </summary>
    Private Sub LoadProductByName(ByVal name As String)
        Connection.Open()

        Dim catselect As String = "select UoM, PurchasePrice, CessRate, IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0 and Status = 1"
        Dim sda As New SqlCeCommand(catselect, Connection)
        sda.Parameters.AddWithValue("Name", name)
        Dim reader As SqlCeDataReader = Nothing
        Try
            reader = sda.ExecuteReader
            If reader.Read Then
                If Not reader("UoM") Is DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If

                If Not reader("PurchasePrice") Is DBNull.Value Then
                    PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                End If

                If Trim(QuantityTextBox.Text) = "" Then
                    QuantityTextBox.Text = "1"
                End If

                ' The IGST rate goes into ItemTaxComboBox only for GST notes; other note types
                ' leave whatever rate is already there.
                If Not reader("IGSTRate") Is DBNull.Value Then
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                    End If

                End If

                Dim totalamount As Decimal = 0
                Dim discountamount As Decimal
                If Val(QuantityTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
                Else

                    totalamount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                    discountamount = 0
                    If Val(ProductDiscTextBox.Text) > 0 Then
                        discountamount = (totalamount * Val(ProductDiscTextBox.Text)) / 100
                    End If
                    totalamount = totalamount - discountamount
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalamount, 2))
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
                End If

                If My.Forms.DashboardForm.GstCessEnabled = True Then
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        If Not reader("CessRate") Is DBNull.Value Then
                            CessComboBox.Text = Val(reader("CessRate"))
                        End If
                    End If
                End If


                ' With Defaults.ShowLogo set, the unit box cannot be used, so the cursor moves on
                ' to quantity.
                If Defaults.ShowLogo Then
                    QuantityTextBox.Focus()
                End If
            Else
                QuantityTextBox.Text = ""
                UomComboBox.Text = ""
                PurchasePriceTextBox.Text = ""
                CessComboBox.Text = ""
                ' Unlike LoadProductById, a failed name lookup also clears the item tax rate.
                ItemTaxComboBox.Text = ""
                ProductDiscTextBox.Text = ""
            End If
        Finally
            If reader IsNot Nothing Then reader.Close()
            sda.Dispose()
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates only while the quantity box has focus, so text set in code, such as the "1"
    ''' from the product loaders, does not trigger it.
    ''' </summary>
    Private Sub OnQuantityChanged(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        If QuantityTextBox.Focused Then
            Dim totalamount As Decimal = 0
            Dim discountamount As Decimal
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
            Else

                totalamount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)

                discountamount = 0
                If Val(ProductDiscTextBox.Text) > 0 Then
                    discountamount = (totalamount * Val(ProductDiscTextBox.Text)) / 100
                End If
                totalamount = totalamount - discountamount
                ' Rounded to two places: 3 × 99.99 with 5 gives 299.97 − 14.9985 = 284.9715, shown
                ' as 284.97.
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalamount, 2))

            End If
        End If
    End Sub
End Class
