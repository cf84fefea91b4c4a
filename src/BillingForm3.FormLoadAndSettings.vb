' Prepares the billing form when it loads: it turns on double buffering for the two grids and
' defines the columns of several in-memory tables. It then loads lookup tables, client names,
' dining tables and staff, and reads three settings flags from a local SQL Server Compact
' database. The schema routines only add columns, so each may run once per form instance; a second
' call would throw because the column names already exist. The settings, client and table routines
' share the form's _connection, opening it for their query and closing it afterwards. The final
' product query instead opens its own connection built from _connectionString.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls declared WithEvents so that Handles clauses elsewhere in the class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents ProductPanel As System.Windows.Forms.Panel
    Friend WithEvents GenerateButton As System.Windows.Forms.Button
    Friend WithEvents TotalsPanel2 As System.Windows.Forms.Panel
    Friend WithEvents PaymentPanel As System.Windows.Forms.Panel
    Friend WithEvents SummaryPanel2 As System.Windows.Forms.Panel
    Friend WithEvents RoundOffAmountLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAmountLabel As System.Windows.Forms.Label
    Friend WithEvents SgstAmountLabel As System.Windows.Forms.Label
    Friend WithEvents CgstAmountLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents RoundOffLabel As System.Windows.Forms.Label
    Friend WithEvents SgstLabel As System.Windows.Forms.Label
    Friend WithEvents CgstLabel As System.Windows.Forms.Label
    Friend WithEvents TotalAmountLabel As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TimerPrinterStatus As System.Windows.Forms.Timer
    Friend WithEvents KotButton As System.Windows.Forms.Button
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServedByLabel As System.Windows.Forms.Label
    Friend WithEvents ServedByComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLabel As System.Windows.Forms.Label
    Friend WithEvents TableComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NightModePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TableStarLabel As System.Windows.Forms.Label
    Friend WithEvents SwapTableLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ClearTableLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sign3Label As System.Windows.Forms.Label
    Friend WithEvents DiscountAllTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemAddColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemMinusColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeletedColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ImageLoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundPrintWorker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The four schema routines run before the loading steps, so the tables already have their
    ''' columns when later steps use them.
    ''' </summary>
    Private Sub BillingForm3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the icon associated with the running executable, so the form matches the program's
        ' file icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' ResourceManager.GetObject returns Nothing for an unknown name, which leaves the logo box
        ' without a background image instead of failing.
        LogoBox.BackgroundImage = CType(ImageResources.ResourceManager.GetObject(AppInfo.LogoResourceName), Image)
        LogoBox.Location = New Point(5, 3)

        ' DoubleBuffered is a protected property of DataGridView, so it can only be set from
        ' outside through reflection with the NonPublic flag; it reduces flicker when many rows
        ' repaint.
        ItemsGrid.GetType(). _
       GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic). _
       SetValue(ItemsGrid, True, Nothing)

        ParticularsGrid.GetType(). _
      GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic). _
      SetValue(ParticularsGrid, True, Nothing)

        Sign3Label.Text = Defaults.CurrencySymbol

        SetDataTableLocal()
        SetDataTable()
        SetDataTable3()
        SetDataTable2()
        ApplyBillingLayout()
        LoadGroups()
        SetComboClientName()
        setcmbTable()
        LoadEmployees()
        DataGridIdGet()

        ' Rows are made 50 pixels tall with no cell borders, and the grid starts hidden.
        ItemsGrid.RowTemplate.Height = 50
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.CellBorderStyle = DataGridViewCellBorderStyle.None
        ItemsGrid.Visible = False

        ParticularsGrid.CellBorderStyle = DataGridViewCellBorderStyle.None
        ParticularsGrid.AutoGenerateColumns = False
        ParticularsGrid.RowTemplate.Height = 40

        ' Shows the two-digit day, full month name and four-digit year, ten spaces, then the long
        ' time string.
        TimeLabel.Text = Format(Now(), "dd MMMM yyyy") + "          " + Now.ToLongTimeString

        ' Only these two exact strings change the search mode; any other value keeps whichever
        ' radio button the designer left checked.
        Select Case My.Forms.DashboardForm.DefaultItemSearchBy
            Case "Item Code"
                CodeRadioButton.Checked = True
            Case "Item Name"
                NameRadioButton.Checked = True
        End Select

        ItemSearchBox.Focus()

        AppSettingDetailsGet()

        Dim tdt As DataTable
        tdt = New DataTable
        Dim upstr As String
        upstr = String.Empty
        ' Without ORDER BY, TOP 100 returns whichever hundred rows the engine reads first.
        upstr = "SELECT top 100 Id, ProductName, SalePrice, ItemImage, MRP, SaleDiscount from ProductMaster"
        ' The nested Using blocks dispose the adapter, command and connection in that order; Fill
        ' opens the closed connection itself and closes it again afterwards.
        Using uconn As New SqlCeConnection(_connectionString)
            Using ucmd As New SqlCeCommand(upstr, uconn)

                Using da1 As New SqlCeDataAdapter(ucmd)
                    tdt = New DataTable
                    da1.Fill(tdt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub DataGridIdGet()
        ' Both lookup tables come from the same loader, selected by a key string.
        CategoriesTable = BillingData.LoadLookupTable("restroproducts")
        ParticularsTable = BillingData.LoadLookupTable("restrokitchen")
    End Sub

    Private Sub SetDataTableLocal()
        ' Prices and discount are stored as text here, so any arithmetic on them must convert
        ' first.
        OrderItemsTable.Columns.Add("Id", GetType(Integer))
        OrderItemsTable.Columns.Add("ProductName", GetType(String))
        OrderItemsTable.Columns.Add("SerialNo", GetType(String))
        OrderItemsTable.Columns.Add("SalePrice", GetType(String))
        OrderItemsTable.Columns.Add("MRP", GetType(String))
        OrderItemsTable.Columns.Add("Discount", GetType(String))
    End Sub

    Private Sub SetDataTable()
        ' SalePrice, FinalSalePrice and OrgSalePrice are Decimal, while Qty, TotalPrice, the tax
        ' rates, DiscountPercent and MRP are strings that need parsing before calculation.
        _orderItems.Columns.Add("Id", GetType(Integer))
        _orderItems.Columns.Add("ItemId", GetType(Integer))
        _orderItems.Columns.Add("ItemName", GetType(String))
        _orderItems.Columns.Add("UoM", GetType(String))
        _orderItems.Columns.Add("Qty", GetType(String))
        _orderItems.Columns.Add("SalePrice", GetType(Decimal))
        _orderItems.Columns.Add("TotalPrice", GetType(String))
        _orderItems.Columns.Add("CgstRate", GetType(String))
        _orderItems.Columns.Add("SgstRate", GetType(String))
        _orderItems.Columns.Add("IgstRate", GetType(String))
        _orderItems.Columns.Add("DiscountPercent", GetType(String))
        _orderItems.Columns.Add("Description", GetType(String))
        _orderItems.Columns.Add("ItemNameDescription", GetType(String))
        _orderItems.Columns.Add("SerialNo", GetType(String))
        _orderItems.Columns.Add("FinalSalePrice", GetType(Decimal))
        _orderItems.Columns.Add("MRP", GetType(String))
        _orderItems.Columns.Add("OrgSalePrice", GetType(Decimal))
        _orderItems.Columns.Add("KitchenId", GetType(String))

    End Sub

    Private Sub SetDataTable3()
        ' Only Amount is numeric; the type, percentage and label are kept as text.
        _taxTable.Columns.Add("Type", GetType(String))
        _taxTable.Columns.Add("GstPercent", GetType(String))
        _taxTable.Columns.Add("Text", GetType(String))
        _taxTable.Columns.Add("Amount", GetType(Decimal))

    End Sub

    Private Sub SetDataTable2()
        ' KitchenId is text here but Integer in _kitchenIdTable, so matching rows across the two
        ' tables needs a conversion.
        _itemsTable.Columns.Add("ItemId", GetType(String))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("Quantity", GetType(String))
        _itemsTable.Columns.Add("KitchenId", GetType(String))

        _kitchenIdTable.Columns.Add("Id", GetType(Integer))
        _kitchenIdTable.Columns.Add("KitchenId", GetType(Integer))
    End Sub


    Private Sub AppSettingDetailsGet()
        ' Open sits before the Try, so the Finally only closes a connection that actually opened.
        _connection.Open()
        Try
        Dim selectQuery As String
        selectQuery = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Using sqlCmd5 As New SqlCeCommand(selectQuery, _connection)
        Using dr As SqlCeDataReader = sqlCmd5.ExecuteReader()
        ' Only the first PoSSettings row is read; with no row at all, the Else branch applies the
        ' same defaults as null columns.
        If dr.Read() Then

            ' A null PrintDocType makes _isRowEditable True, whereas null values for the other two
            ' columns give False; for example, a row of (null, 1, null) yields True, True, False.
            If dr.Item("PrintDocType") IsNot DBNull.Value Then
                If CBool(dr.Item("PrintDocType")) Then
                    _isRowEditable = True
                Else
                    _isRowEditable = False
                End If
            Else
                _isRowEditable = True
            End If

            ' CBool turns a stored 1 or True into True and 0 into False for _isNightMode.
            If dr.Item("PrintOperatorName") IsNot DBNull.Value Then
                If CBool(dr.Item("PrintOperatorName")) Then
                    _isNightMode = True
                Else
                    _isNightMode = False
                End If
            Else
                _isNightMode = False
            End If

            ' This column decides _isDiscountApplied in the same way.
            If dr.Item("PrintTime") IsNot DBNull.Value Then
                If CBool(dr.Item("PrintTime")) Then
                    _isDiscountApplied = True
                Else
                    _isDiscountApplied = False
                End If
            Else
                _isDiscountApplied = False
            End If
        Else
            _isRowEditable = True
            _isNightMode = False
            _isDiscountApplied = False
        End If
        dr.Close()
        End Using
        End Using
        Finally
            ' Closing the shared connection matters because opening an already open
            ' SqlCeConnection throws, and the next routines call Open on it again.
            _connection.Close()
        End Try
    End Sub

    Private Sub SetComboClientName()
        Dim adp As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing
        ' DISTINCT lists each non-deleted client name once, sorted alphabetically.
        sql = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        _connection.Open()
        cmd = New SqlCeCommand(sql, _connection)
        adp.SelectCommand = cmd
        ' Fill creates a single result table, which is then read as ds.Tables(0).
        adp.Fill(ds)
        adp.Dispose()
        cmd.Dispose()
        _connection.Close()

        ' Binding a data source changes the selected index and would raise OnClientNameSelected
        ' for the first client; detaching the handler until the text is cleared keeps that from
        ' happening.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
        ClientComboBox.DataSource = ds.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ' Clearing Text leaves the box empty instead of showing the first client name.
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
    End Sub

    Private Sub setcmbTable()
        Dim adp As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing
        ' Sorting by Id keeps the real tables in Id order after the placeholder row.
        sql = "SELECT Id, TableName FROM TableMaster WHERE Deleted = 0 ORDER BY Id ASC"
        _connection.Open()
        cmd = New SqlCeCommand(sql, _connection)
        adp.SelectCommand = cmd
        adp.Fill(ds)
        adp.Dispose()
        cmd.Dispose()
        _connection.Close()

        ' The placeholder row with Id 0 and the label "Select" goes in at position 0, so the first
        ' entry stands for no table chosen.
        Dim row As DataRow = ds.Tables(0).NewRow()
        row("Id") = "0"
        row("TableName") = "Select"


        ds.Tables(0).Rows.InsertAt(row, 0)

        TableComboBox.DataSource = ds.Tables(0)
        TableComboBox.ValueMember = "Id"
        TableComboBox.DisplayMember = "TableName"
        ' Starting on the placeholder means no real table is selected until the user picks one.
        TableComboBox.SelectedIndex = 0
    End Sub

End Class
