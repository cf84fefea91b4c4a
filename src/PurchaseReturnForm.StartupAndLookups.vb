' Sets up the purchase return form when it loads. It relabels the serial-related controls, picks
' the return type, fills the lookup combo boxes and builds the two in-memory tables behind the
' grids. It then either starts a blank bill or loads the return whose id the dashboard passed in.
' Most loaders detach a SelectedIndexChanged handler while binding and reattach it afterwards, so
' binding does not run selection or tax logic early. The state, shipping and TCS handlers all end
' in ApplyTaxMode, and the product lookups and the quantity handler compute a line total as
' quantity times price less a percentage discount.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseReturnForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control fields are declared WithEvents so that the Handles clauses in this class can attach
    ''' to their events.
    ''' </summary>
    Friend WithEvents SerialNoColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemPanel As System.Windows.Forms.Panel
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents ItemColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPercentLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingAmountLabel As System.Windows.Forms.Label
    Friend WithEvents UomErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents TcsLabel As System.Windows.Forms.Label
    Friend WithEvents TcsComboBox As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Row source for the item lines. CreateItemsTable adds its columns once during load, and
    ''' adding the same column names a second time would raise a duplicate-name error.
    ''' </summary>
    Friend GridItemsTable As New DataTable

    ''' <summary>
    ''' Every lookup combo is filled and both tables are created before either closing branch calls
    ''' ApplyTaxMode or LoadReturn.
    ''' </summary>
    Private Sub FormLoaded(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Uses the icon associated with the running executable, so the form shows the
        ' application's own icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' When UserRights reports the View right on global_date_lock, the date picker is disabled
        ' and the bill date cannot be edited here.
        If (UserRights.IsAllowed("global_date_lock", "View") = True) Then
            Me.DatePicker.Enabled = False
        End If

        ApplyHeaderText()

        ' Initial title for the form; the new-bill branch at the end of this method does not
        ' change it.
        Me.Text = "Unsaved Purchase Return Bill"
        ' Defaults.SerialLabel chooses the wording for the serial tab, caption, group boxes, grid
        ' header and edit menu item. Any value other than the three named ones, including an empty
        ' string, falls through to the serial-number wording.
        Select Case Defaults.SerialLabel
            Case "Part No"
                Me.SerialsTab.Text = "Part Numbers"
                Me.SeventeenthCaptionLabel.Text = "Part No." 'label text
                Me.SerialGroupBox.Text = "Existing part number(s)" ' groupbox text
                Me.TotalsGroupBox.Text = "Add part number" ' groupbox text
                Me.SerialNumberColumn.HeaderText = "Part Number"
                Me.EditSerialMenuItem.Text = "Edit Part Number"
            Case "Barcode"
                Me.SerialsTab.Text = "Barcodes"
                Me.SeventeenthCaptionLabel.Text = "Barcode" 'label text
                Me.SerialGroupBox.Text = "Existing barcode(s)" ' groupbox text
                Me.TotalsGroupBox.Text = "Add barcode number" ' groupbox text
                Me.SerialNumberColumn.HeaderText = "Barcode" ' datagridview column header
                Me.EditSerialMenuItem.Text = "Edit Barcode"
            Case "Batch No"
                Me.SerialsTab.Text = "Batch Numbers"
                Me.SeventeenthCaptionLabel.Text = "Batch No." ' label text
                Me.SerialGroupBox.Text = "Existing batch number(s)" ' groupbox text
                Me.TotalsGroupBox.Text = "Add batch number" ' groupbox text
                Me.SerialNumberColumn.HeaderText = "Batch Number"
                Me.EditSerialMenuItem.Text = "Edit Batch Number"
            Case Else
                Me.SerialsTab.Text = "Serial Numbers"
                Me.SeventeenthCaptionLabel.Text = "Serial No." 'label text
                Me.SerialGroupBox.Text = "Existing serial number(s)" ' groupbox text
                Me.TotalsGroupBox.Text = "Add serial number" ' groupbox text
                Me.SerialNumberColumn.HeaderText = "Serial Number" ' datagridview column header
                Me.EditSerialMenuItem.Text = "Edit Serial Number"
        End Select

        ' ReturnTypeChanged is detached while the index is set so it does not fire during load.
        ' Index 0 is Non GST, 1 is GST and 2 is Bill of Supply; ToggleShippingOptions relies on
        ' the same order.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType

            Case "GST"
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged
                Me.PurchaseTypeComboBox.SelectedIndex = 1
                ReturnTypeName = "GST"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged

            Case "Bill of Supply"
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged
                Me.PurchaseTypeComboBox.SelectedIndex = 2
                ReturnTypeName = "Bill of Supply"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged

            ' Any other default invoice type, including an empty one, selects Non GST.
            ' ReturnTypeName is set alongside the index in each case so the two stay in step.
            Case Else
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged
                Me.PurchaseTypeComboBox.SelectedIndex = 0
                ReturnTypeName = "Non GST"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf ReturnTypeChanged

        End Select

        ' The cess combo is enabled only when cess is turned on in the dashboard. Clearing TabStop
        ' as well lets keyboard navigation skip the disabled box.
        If (My.Forms.DashboardForm.GstCessEnabled) Then
            Me.CessCombo.Enabled = True
            Me.CessCombo.TabStop = True
        Else
            Me.CessCombo.Enabled = False
            Me.CessCombo.TabStop = False
        End If

        ' Same rule for the per-item tax combo, driven by the dashboard's ItemTaxEditable flag.
        If (My.Forms.DashboardForm.ItemTaxEditable) Then
            Me.ItemTaxCombo.Enabled = True
            Me.ItemTaxCombo.TabStop = True
        Else
            Me.ItemTaxCombo.Enabled = False
            Me.ItemTaxCombo.TabStop = False
        End If

        LoadProductNames()

        LoadSuppliers()

        LoadStates()

        LoadUnits()

        LoadCessRates()

        LoadPaymentModes()

        ' Index 0 is the first bank name from the bank lookup. If that table has no rows, index 0
        ' is "Cheque", because the fixed modes are appended after the bank rows.
        Me.PayModeCombo.SelectedIndex = 0

        ' The TCS label and combo are shown only when Defaults.ShowTax is set, and the rates are
        ' loaded only then, so a hidden TCS combo has no data source.
        If Defaults.ShowTax Then
            Me.TcsLabel.Visible = True
            Me.TcsComboBox.Visible = True
        Else
            Me.TcsLabel.Visible = False
            Me.TcsComboBox.Visible = False
        End If

        If Defaults.ShowTax Then
            LoadTcsRates()
        End If

        ' When Defaults.SmtpHost is not empty, its text is put into StateCombo with StateChanged
        ' detached, so IsSameState is not recomputed at this point.
        If (Not Defaults.SmtpHost = String.Empty) Then

            RemoveHandler StateCombo.SelectedIndexChanged, AddressOf StateChanged
            StateCombo.Text = Defaults.SmtpHost
            AddHandler StateCombo.SelectedIndexChanged, AddressOf StateChanged

        End If

        CreateItemsTable()
        CreateTaxTable()

        ' With automatic generation off, the grid keeps only its designer columns instead of
        ' adding one for every column of the bound table.
        Me.ItemsGrid.AutoGenerateColumns = False

        Me.ItemsGrid.RowTemplate.MinimumHeight = 30
        Me.ItemsGrid.RowTemplate.Height = 30

        ' The shipping amount box and its currency sign stay hidden until ToggleShippingOptions
        ' shows them.
        HideQuantityFields()

        ' An empty SelectedId means a new bill, which starts with the serial tab disabled.
        ' Otherwise the id is copied into _returnId and cleared on the dashboard before
        ' LoadReturn, so the next form opened starts blank unless an id is set again.
        If My.Forms.DashboardForm.SelectedId = String.Empty Then

            DisablePartNumberPanel()
            ApplyTaxMode()

        Else
            _returnId = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            LoadReturn(_returnId)
            ApplyTaxMode()
        End If
    End Sub

    ''' <summary>
    ''' Puts the configured currency symbol in front of the five amount fields.
    ''' </summary>
    Private Sub ApplyHeaderText()
        Me.SignatureOneLabel.Text = Defaults.CurrencySymbol
        Me.SignatureTwoLabel.Text = Defaults.CurrencySymbol
        Me.Sign3Label.Text = Defaults.CurrencySymbol
        Me.Sign4Label.Text = Defaults.CurrencySymbol
        Me.ShipSignLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Qty, TotalPrice, the rate columns and DiscountPercent are typed String, while Id, ItemId and
    ''' PurchasePrice are numeric. Code that reads them back must convert the text before doing
    ''' arithmetic.
    ''' </summary>
    Private Sub CreateItemsTable()

        Me.GridItemsTable.Columns.Add("Id", GetType(Integer))
        Me.GridItemsTable.Columns.Add("ItemId", GetType(Integer))
        Me.GridItemsTable.Columns.Add("ItemName", GetType(String))
        Me.GridItemsTable.Columns.Add("UoM", GetType(String))
        Me.GridItemsTable.Columns.Add("Qty", GetType(String))
        Me.GridItemsTable.Columns.Add("PurchasePrice", GetType(Decimal))
        Me.GridItemsTable.Columns.Add("TotalPrice", GetType(String))
        Me.GridItemsTable.Columns.Add("CgstRate", GetType(String))
        Me.GridItemsTable.Columns.Add("SgstRate", GetType(String))
        Me.GridItemsTable.Columns.Add("IgstRate", GetType(String))
        Me.GridItemsTable.Columns.Add("CessRate", GetType(String))
        Me.GridItemsTable.Columns.Add("DiscountPercent", GetType(String))
        Me.GridItemsTable.Columns.Add("Description", GetType(String))
        Me.GridItemsTable.Columns.Add("ItemNameDescription", GetType(String))

    End Sub
    ''' <summary>
    ''' Fills the column set of ItemsTable, where each row pairs a tax Type and GstPercent with
    ''' display Text and a Decimal Amount.
    ''' </summary>
    Private Sub CreateTaxTable()

        Me.ItemsTable.Columns.Add("Type", GetType(String))
        Me.ItemsTable.Columns.Add("GstPercent", GetType(String))
        Me.ItemsTable.Columns.Add("Text", GetType(String))
        Me.ItemsTable.Columns.Add("Amount", GetType(Decimal))

    End Sub

#Region "     Load Functions       "

    ''' <summary>
    ''' Queries TcsRates newest id first and binds the result to TcsComboBox with TcsChanged
    ''' detached. sqlconn must be closed on entry, because Open on an already open connection raises
    ''' an error.
    ''' </summary>
    Private Sub LoadTcsRates()

        RemoveHandler TcsComboBox.SelectedIndexChanged, AddressOf TcsChanged

        Dim da As New SqlCeDataAdapter()
        Dim ds As New DataSet()
        Dim cmd As SqlCeCommand
        Dim sql As String = Nothing
        sql = "SELECT TcsName, TcsName FROM TcsRates order by id desc"

        Me.sqlconn.Open()
        cmd = New SqlCeCommand(sql, Me.sqlconn)
        da.SelectCommand = cmd
        da.Fill(ds)
        da.Dispose()
        cmd.Dispose()
        Me.sqlconn.Close()

        ' A placeholder row is inserted at position 0, ahead of the real rates, and its TcsName
        ' ends up as "Select".
        Dim dr As DataRow = ds.Tables(0).NewRow
        dr("TcsName") = "0"
        dr("TcsName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)

        Me.TcsComboBox.DataSource = ds.Tables(0)
        Me.TcsComboBox.ValueMember = "TcsName"
        Me.TcsComboBox.DisplayMember = "TcsName"

        ' Selecting the placeholder while TcsChanged is still detached keeps ApplyTaxMode from
        ' running during load.
        Me.TcsComboBox.SelectedIndex = 0

        AddHandler TcsComboBox.SelectedIndexChanged, AddressOf TcsChanged

    End Sub

    ''' <summary>
    ''' Any change of TCS rate goes straight to ApplyTaxMode, which recalculates the taxes.
    ''' </summary>
    Private Sub TcsChanged(sender As Object, e As EventArgs) Handles TcsComboBox.SelectedIndexChanged
        ApplyTaxMode()
    End Sub

    ''' <summary>
    ''' The serial tab is disabled for a new bill from FormLoaded; EnablePartNumberPanel turns it
    ''' back on.
    ''' </summary>
    Private Sub DisablePartNumberPanel()
        Me.SerialsTab.Enabled = False
    End Sub

    Private Sub EnablePartNumberPanel()
        Me.SerialsTab.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds the first column of each bank row, then five fixed modes. Items are appended without
    ''' clearing, so a second call would list every entry twice.
    ''' </summary>
    Private Sub LoadPaymentModes()

        Dim d As DataTable = BillingData.LoadLookupTable("bank")

        For i As Integer = 0 To d.Rows.Count - 1

            Me.PayModeCombo.Items.Add(d.Rows(i)(0).ToString())

        Next

        Me.PayModeCombo.Items.Add("Cheque")
        Me.PayModeCombo.Items.Add("Card Payment")
        Me.PayModeCombo.Items.Add("Mobile Wallet")
        Me.PayModeCombo.Items.Add("Demand Draft")
        Me.PayModeCombo.Items.Add("Bank Transfer")

    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource so the binding uses CessRate at
    ''' once. The text is then cleared so the box starts blank.
    ''' </summary>
    Private Sub LoadCessRates()

        Me.CessCombo.ValueMember = "CessRate"
        Me.CessCombo.DisplayMember = "CessRate"
        Me.CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        Me.CessCombo.Text = ""

    End Sub

    ''' <summary>
    ''' Binds suppliers with Id as the value and CompanyName as the text. SupplierChanged is
    ''' detached so binding does not act as a user selection.
    ''' </summary>
    Private Sub LoadSuppliers()

        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierChanged

        Me.VendorComboBox.ValueMember = "Id"
        Me.VendorComboBox.DisplayMember = "CompanyName"
        Me.VendorComboBox.DataSource = BillingData.LoadLookupTable("supplier")
        Me.VendorComboBox.Text = ""

        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierChanged

    End Sub

    ''' <summary>
    ''' Binds the allitems lookup by Id and ProductName, with OnItemSelectionChanged detached while
    ''' the data source is set and the text cleared.
    ''' </summary>
    Private Sub LoadProducts()

        RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf OnItemSelectionChanged

        Me.ProductComboBox.ValueMember = "Id"
        Me.ProductComboBox.DisplayMember = "ProductName"
        Me.ProductComboBox.DataSource = BillingData.LoadLookupTable("allitems")
        Me.ProductComboBox.Text = ""

        AddHandler ProductComboBox.SelectedIndexChanged, AddressOf OnItemSelectionChanged

    End Sub
    ' Combobox Load'
    Private Sub LoadStates()


        ' StateChanged is detached during binding, so IsSameState keeps its value until the user
        ' or later code changes the selection.
        RemoveHandler StateCombo.SelectedIndexChanged, AddressOf StateChanged
        Me.StateCombo.ValueMember = "StateName"
        Me.StateCombo.DisplayMember = "StateName"
        Me.StateCombo.DataSource = BillingData.LoadLookupTable("statename")
        Me.StateCombo.Text = ""
        AddHandler StateCombo.SelectedIndexChanged, AddressOf StateChanged

    End Sub


    ''' <summary>
    ''' No handler is detached here; the combo is bound and cleared only.
    ''' </summary>
    Private Sub LoadUnits()

        Me.UnitCombo.ValueMember = "UnitName"
        Me.UnitCombo.DisplayMember = "UnitName"
        Me.UnitCombo.DataSource = BillingData.LoadLookupTable("unit")
        Me.UnitCombo.Text = ""

    End Sub

#End Region

#Region "      Datagrid       "

    ''' <summary>
    ''' Hides the shipping amount and its sign; ToggleShippingOptions shows them when shipping is
    ''' ticked.
    ''' </summary>
    Private Sub HideQuantityFields()

        Me.ShippingAmountBox.Visible = False
        Me.ShipSignLabel.Visible = False

    End Sub

#End Region

    ''' <summary>
    ''' Branches on PurchaseTypeComboBox.SelectedIndex, using the order set in FormLoaded. Non GST
    ''' (0) and Bill of Supply (2) show the amount box and clear and hide the shipping tax combo and
    ''' its percent label, while GST (1) shows the tax combo. An index of -1 matches no case, so
    ''' only ApplyTaxMode runs.
    ''' </summary>
    Private Sub ToggleShippingOptions(sender As Object, e As EventArgs) Handles ShippingCheckBox.CheckedChanged

        If (Me.ShippingCheckBox.Checked = True) Then

            Select Case Me.PurchaseTypeComboBox.SelectedIndex ' GST Changes.

                Case 0
                    Me.ShipSignLabel.Visible = True
                    Me.ShippingAmountBox.Visible = True
                    Me.ShippingAmountBox.Text = ""
                    Me.ShippingTaxCombo.Text = ""
                    Me.ShippingTaxCombo.Visible = False
                    Me.TaxPercentLabel.Visible = False
                    Me.ErrorShippingTaxIcon.Visible = False
                    Me.ShippingErrorIcon.Visible = False
                    Me.ShippingAmountLabel.Visible = True

                ' Unlike the other two cases, the GST case does not clear the amount or tax text,
                ' so values entered earlier remain.
                Case 1
                    Me.ShipSignLabel.Visible = True
                    Me.TaxPercentLabel.Visible = True
                    Me.ShippingTaxCombo.Visible = True
                    Me.ShippingAmountBox.Visible = True
                    Me.ShipSignLabel.Text = Defaults.CurrencySymbol
                    Me.ShippingErrorIcon.Visible = False
                    Me.ShippingAmountLabel.Visible = True

                Case 2
                    Me.ShipSignLabel.Visible = True
                    Me.ShippingAmountBox.Text = ""
                    Me.ShippingAmountBox.Visible = True
                    Me.ShippingTaxCombo.Text = ""
                    Me.ShippingTaxCombo.Visible = False
                    Me.TaxPercentLabel.Visible = False
                    Me.ErrorShippingTaxIcon.Visible = False
                    Me.ShippingErrorIcon.Visible = False
                    Me.ShippingAmountLabel.Visible = True

            End Select

            ApplyTaxMode()

        Else

            ' Unticking hides and clears every shipping field before recalculating, so no stale
            ' shipping amount or tax stays in the totals.
            Me.ShippingAmountBox.Visible = False
            Me.ShipSignLabel.Visible = False
            Me.ShippingAmountBox.Text = ""
            Me.ShippingTaxCombo.Text = ""
            Me.ShippingErrorIcon.Visible = False
            Me.ErrorShippingTaxIcon.Visible = False
            Me.TaxPercentLabel.Visible = False
            Me.ShippingTaxCombo.Visible = False
            Me.ShippingAmountLabel.Visible = False
            ApplyTaxMode()

        End If

    End Sub

    ''' <summary>
    ''' When TaxState is set, it is compared with the trimmed combo text. Otherwise
    ''' Defaults.SmtpHost is compared with the untrimmed text. Example: with TaxState "Kerala", a
    ''' combo text of " Kerala " gives True. With TaxState empty and SmtpHost "Kerala", that same
    ''' text gives False.
    ''' </summary>
    Private Sub StateChanged(sender As Object, e As EventArgs) Handles StateCombo.SelectedIndexChanged

        If (Not TaxState = String.Empty) Then

            If TaxState = Trim(Me.StateCombo.Text) Then
                IsSameState = True
            Else
                IsSameState = False
            End If

        Else

            If (Defaults.SmtpHost = Me.StateCombo.Text) Then
                IsSameState = True
            Else
                IsSameState = False
            End If

        End If

        ApplyTaxMode()

    End Sub

    ''' <summary>
    ''' Runs on TextUpdate, which fires when the user types and not when code sets the text. Any
    ''' non-empty text clears the quantity, price, total, discount and cess boxes before any product
    ''' details are fetched.
    ''' </summary>
    Private Sub ProductChanged(sender As Object, e As EventArgs) Handles ProductComboBox.TextUpdate

        If (Me.ProductComboBox.Text <> "") Then

            Me.QuantityBox.Text = ""
            Me.PurchasePriceBox.Text = ""
            Me.TotalPriceBox.Text = ""
            Me.ProductDiscountBox.Text = ""
            Me.CessCombo.Text = ""

            If Me.ProductComboBox.SelectedValue Is Nothing OrElse String.IsNullOrEmpty(Me.ProductComboBox.SelectedValue.ToString()) Then

                If (Me.ProductComboBox.SelectedIndex <> -1) Then
                    LoadProductByIdDetails(Me.ProductComboBox.SelectedValue.ToString)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads one product whose Deleted is 0 and Status is 1. If it is found, this fills the unit,
    ''' price, default quantity, line total and, for GST, cess; otherwise it clears the entry boxes.
    ''' When reached from ProductChanged, the discount box has just been cleared, so the total is
    ''' simply quantity times price.
    ''' </summary>
    Private Sub LoadProductByIdDetails(ByVal as_productmasterid As String)

        Me.sqlconn.Open()
        Dim query As String = "select UoM, PurchasePrice, CessRate from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim sql_command As SqlCeCommand = New SqlCeCommand(query, Me.sqlconn)
        sql_command.Parameters.AddWithValue("Id", as_productmasterid)
        Dim sql_datareader As SqlCeDataReader = sql_command.ExecuteReader
        If (sql_datareader.Read) Then

            If Not sql_datareader("UoM") Is DBNull.Value Then
                Me.UnitCombo.Text = sql_datareader("UoM").ToString
            Else
                Me.UnitCombo.Text = ""
            End If

            If (Not sql_datareader("PurchasePrice") Is DBNull.Value) Then
                Me.PurchasePriceBox.Text = AppUtilities.FormatAmount(sql_datareader("PurchasePrice"))
            End If

            ' A quantity is supplied only when the box is blank, so a quantity the user already
            ' typed is kept.
            If (Trim(Me.QuantityBox.Text) = "") Then
                Me.QuantityBox.Text = "1"
            End If

            Dim dec_total_price As Decimal = 0

            ' Val returns 0 for text that does not start with a number, so a blank or non-numeric
            ' quantity also gives a zero total. Example: quantity 2, price 50 and discount 10 give
            ' 100 less 10, so the total is 90.
            If (Val(Me.QuantityBox.Text) <= 0) Then
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(dec_total_price)
            Else
                dec_total_price = Val(Me.QuantityBox.Text) * Val(Me.PurchasePriceBox.Text)
                Dim totalDisc As Decimal = 0

                If (Val(Me.ProductDiscountBox.Text) > 0) Then
                    totalDisc = dec_total_price * Val(Me.ProductDiscountBox.Text) / 100
                End If
                dec_total_price = dec_total_price - totalDisc
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(dec_total_price, 2))
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(dec_total_price)

            End If

            ' Cess is copied only when the dashboard enables cess and the selected return type's
            ' text is exactly "GST"; Non GST and Bill of Supply leave the cess box empty.
            If (My.Forms.DashboardForm.GstCessEnabled = True) Then
                If (Me.PurchaseTypeComboBox.SelectedItem.ToString = "GST") Then

                    If (Not sql_datareader("CessRate") Is DBNull.Value) Then
                        Me.CessCombo.Text = Val(sql_datareader("CessRate"))
                    End If

                End If
            End If

        Else
            ' No active product matched, so the entry boxes are emptied rather than left holding
            ' the previous product's values.
            Me.QuantityBox.Text = ""
            Me.UnitCombo.Text = ""
            Me.PurchasePriceBox.Text = ""
            Me.CessCombo.Text = ""
            Me.ProductDiscountBox.Text = ""
        End If
        ' The reader is closed before the connection, and both are released only on this path.
        sql_datareader.Close()
        Me.sqlconn.Close()

    End Sub

    ''' <summary>
    ''' Same lookup as LoadProductByIdDetails but matched on ProductName, and only the first
    ''' returned row is read. It also puts IGSTRate into the item tax combo for GST returns, and
    ''' clears that combo when nothing matches.
    ''' </summary>
    Private Sub LoadProductByName(ByVal as_productname As String)

        Me.sqlconn.Open()
        Dim query As String = "select UoM, PurchasePrice, CessRate, IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0 and Status = 1"
        Dim sql_command As SqlCeCommand = New SqlCeCommand(query, Me.sqlconn)
        sql_command.Parameters.AddWithValue("Name", as_productname)
        Dim sql_datareader As SqlCeDataReader = sql_command.ExecuteReader
        If (sql_datareader.Read) Then

            If Not sql_datareader("UoM") Is DBNull.Value Then
                Me.UnitCombo.Text = sql_datareader("UoM").ToString
            Else
                Me.UnitCombo.Text = ""
            End If

            If (Not sql_datareader("PurchasePrice") Is DBNull.Value) Then
                Me.PurchasePriceBox.Text = AppUtilities.FormatAmount(sql_datareader("PurchasePrice"))
            End If

            If (Trim(Me.QuantityBox.Text) = "") Then
                Me.QuantityBox.Text = "1"
            End If

            ' The rate is copied only when it is not null and the return type is GST, so other
            ' types keep whatever tax text was already present.
            If (Not sql_datareader("IGSTRate") Is DBNull.Value) Then
                If (Me.PurchaseTypeComboBox.SelectedItem.ToString = "GST") Then
                    Me.ItemTaxCombo.Text = AppUtilities.FormatAmount(sql_datareader("IGSTRate"))
                End If
            End If

            Dim dec_total_price As Decimal = 0

            ' Same arithmetic as LoadProductByIdDetails: a quantity of zero or less gives a total
            ' of 0, otherwise quantity times price less the discount percentage.
            If (Val(Me.QuantityBox.Text) <= 0) Then
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(dec_total_price)
            Else
                dec_total_price = Val(Me.QuantityBox.Text) * Val(Me.PurchasePriceBox.Text)
                Dim totalDisc As Decimal = 0

                If (Val(Me.ProductDiscountBox.Text) > 0) Then
                    totalDisc = dec_total_price * Val(Me.ProductDiscountBox.Text) / 100
                End If
                dec_total_price = dec_total_price - totalDisc
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(dec_total_price, 2))
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(dec_total_price)

            End If

            ' Cess follows the same rule as the id lookup: it is filled only when cess is enabled
            ' and the return type is GST.
            If (My.Forms.DashboardForm.GstCessEnabled = True) Then
                If (Me.PurchaseTypeComboBox.SelectedItem.ToString = "GST") Then

                    If (Not sql_datareader("CessRate") Is DBNull.Value) Then
                        Me.CessCombo.Text = Val(sql_datareader("CessRate"))
                    End If

                End If
            End If

        Else
            Me.QuantityBox.Text = ""
            Me.UnitCombo.Text = ""
            Me.PurchasePriceBox.Text = ""
            Me.CessCombo.Text = ""
            Me.ItemTaxCombo.Text = ""
            Me.ProductDiscountBox.Text = ""
        End If
        sql_datareader.Close()
        Me.sqlconn.Close()

    End Sub

#Region "             Text Change         "


    ''' <summary>
    ''' Acts only while QuantityBox has focus, so quantities set by code, such as the default "1"
    ''' from the product lookups, do not trigger it. Those lookups compute their own totals.
    ''' Example: quantity 3, price 20.00 and an empty discount give 60.00, while "abc" gives 0.
    ''' </summary>
    Private Sub RecalculateAmount(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged

        If Me.QuantityBox.Focused = True Then

            Dim dec_total_price As Decimal = 0

            If (Val(Me.QuantityBox.Text) <= 0) Then
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(dec_total_price)
            Else
                dec_total_price = Val(Me.QuantityBox.Text) * Val(Me.PurchasePriceBox.Text)
                Dim totalDisc As Decimal = 0
                ' The discount is applied only when it parses above zero, so a blank or negative
                ' discount leaves the gross amount unchanged.
                If (Val(Me.ProductDiscountBox.Text) > 0) Then
                    totalDisc = dec_total_price * Val(Me.ProductDiscountBox.Text) / 100
                End If
                dec_total_price = dec_total_price - totalDisc
                ' The total is rounded to two decimals before formatting, so the box never shows
                ' fractions of a paisa from the percentage discount.
                Me.TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(dec_total_price, 2))

            End If

        End If


    End Sub

#End Region

End Class
