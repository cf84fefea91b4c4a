' Prepares the billing form when it loads and handles clicks on the product-group grid. The load
' handler pulls active group names and distinct client names from a SQL Server Compact database
' and binds them to CategoryGrid and ClientComboBox. It also defines the columns of the in-memory
' recommendation, cart-line and tax tables, and applies dashboard and default settings for tax
' method, search mode and serial label. LoadClientNames uses the shared _connection, while
' LoadGroups opens and closes its own connection. A click on a group row passes that row's hidden
' Id to SearchProducts in "GROUP" mode.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ItemSearchLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemListLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemSearchPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ItemSearchBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchModeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ModeSelectPanel As System.Windows.Forms.Panel
    Friend WithEvents TagRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TagPanel As System.Windows.Forms.Panel
    Friend WithEvents CodeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CodePanel As System.Windows.Forms.Panel
    Friend WithEvents NameRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NamePanel As System.Windows.Forms.Panel
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ClientInfoLabel As System.Windows.Forms.Label
    Friend WithEvents MobileBox As System.Windows.Forms.TextBox
    Friend WithEvents ImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents SpareTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalsPanel2 As System.Windows.Forms.Panel
    Friend WithEvents TotalQtyLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAmountBox As System.Windows.Forms.TextBox
    Friend WithEvents HoldButton As System.Windows.Forms.Button
    Friend WithEvents NightModePicture As System.Windows.Forms.PictureBox
    Friend WithEvents PrintWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PrimaryActionButton As System.Windows.Forms.Button
    Friend WithEvents RecommendationsPanel As System.Windows.Forms.Panel
    Friend WithEvents ClientInfoSecondLabel As System.Windows.Forms.Label
    Friend WithEvents RecommendationsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RecommendationListPanel As System.Windows.Forms.Panel
    Friend WithEvents RecommendationLabel As System.Windows.Forms.Label
    Friend WithEvents RecommendationGridLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RecommendationButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents Recommend2Button As System.Windows.Forms.Button
    Friend WithEvents Recommend1Button As System.Windows.Forms.Button
    Friend WithEvents Recommend3Button As System.Windows.Forms.Button
    Friend WithEvents RecommendWorker As System.ComponentModel.BackgroundWorker

    Friend dt As DataTable
    ''' <summary>
    ''' Holds the row index, as text, of the group row clicked last in CategoryGrid, not the group's
    ''' Id.
    ''' </summary>
    Dim SelectedItemGroup As String

    ''' <summary>
    ''' Order matters: the three column-adding methods must run before anything fills ProductsTable,
    ''' ParticularsTable or taxCalcDT. Each runs once per load, because DataTable.Columns.Add throws
    ''' on a column name that already exists.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Layout is suspended so the many property changes below cause one layout pass at
        ' ResumeLayout instead of one per change.
        Me.SuspendLayout()
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        LogoPictureBox.BackgroundImage = CType(ImageResources.ResourceManager.GetObject(AppInfo.LogoImageName), Image)
        LogoPictureBox.Location = New System.Drawing.Point(5, 3)
        ' The bill's tax method comes from the dashboard form's current default, so the dashboard
        ' form must be reachable through My.Forms when this form loads.
        BillType = My.Forms.DashboardForm.DefaultTaxMethod

        ApplyInvoiceKindLayout()
        CurrencySignLabel.Text = Defaults.CurrencySymbol
        LoadGroups()
        LoadClientNames()
        AddRecommendationColumns()
        AddCartColumns()
        AddTaxColumns()
        RunStartupCheck()
        AddSuggestionColumns()

        ItemsGrid.RowTemplate.Height = 50
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.CellBorderStyle = DataGridViewCellBorderStyle.None
        ItemsGrid.Visible = False
        ParticularsGrid.CellBorderStyle = DataGridViewCellBorderStyle.None
        ParticularsGrid.AutoGenerateColumns = False
        ParticularsGrid.RowTemplate.Height = 40
        ' Shows the day, full month name and year, then a run of spaces, then the long time
        ' string, all taken when the form loads.
        TimeLabel.Text = Format(Now, "dd MMMM yyyy") & "          " & Now.ToLongTimeString

        ' Any value other than these three leaves the radio buttons' checked state as it was.
        Select Case My.Forms.DashboardForm.DefaultItemSearchBy
            Case "Item Code"
                CodeRadioButton.Checked = True
            Case "Item Name"
                NameRadioButton.Checked = True
            Case "Item Tag"
                TagRadioButton.Checked = True
        End Select


        ' Only the radio button's caption changes. Any unmatched SerialLabel, including an empty
        ' one, falls back to "Serial No.".
        Select Case Defaults.SerialLabel
            Case "Part No"
                TagRadioButton.Text = "Part No."
            Case "Barcode"
                TagRadioButton.Text = "Barcode"
            Case "Batch No"
                TagRadioButton.Text = "Batch No."
            Case Else
                TagRadioButton.Text = "Serial No."
        End Select
        ItemSearchBox.Focus()

        RecommendationsPanel.Visible = False
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Price, MRP and discount columns are typed String here, so code reading them must convert the
    ''' values before doing arithmetic.
    ''' </summary>
    Private Sub AddRecommendationColumns()
        ProductsTable.Columns.Add("Id", GetType(Integer))
        ProductsTable.Columns.Add("ProductName", GetType(String))
        ProductsTable.Columns.Add("SerialNo", GetType(String))
        ProductsTable.Columns.Add("SalePrice", GetType(String))
        ProductsTable.Columns.Add("MRP", GetType(String))
        ProductsTable.Columns.Add("Discount", GetType(String))
    End Sub
    ''' <summary>
    ''' SalePrice, FinalSalePrice and OrgSalePrice are the only Decimal price columns. Qty,
    ''' TotalPrice, the GST rates and DiscountPercent are stored as strings.
    ''' </summary>
    Private Sub AddCartColumns()
        ParticularsTable.Columns.Add("Id", GetType(Integer))
        ParticularsTable.Columns.Add("ItemId", GetType(Integer))
        ParticularsTable.Columns.Add("ItemName", GetType(String))
        ParticularsTable.Columns.Add("UoM", GetType(String))
        ParticularsTable.Columns.Add("Qty", GetType(String))
        ParticularsTable.Columns.Add("SalePrice", GetType(Decimal))
        ParticularsTable.Columns.Add("TotalPrice", GetType(String))
        ParticularsTable.Columns.Add("CgstRate", GetType(String))
        ParticularsTable.Columns.Add("SgstRate", GetType(String))
        ParticularsTable.Columns.Add("IgstRate", GetType(String))
        ParticularsTable.Columns.Add("DiscountPercent", GetType(String))
        ParticularsTable.Columns.Add("Description", GetType(String))
        ParticularsTable.Columns.Add("ItemNameDescription", GetType(String))
        ParticularsTable.Columns.Add("SerialNo", GetType(String))
        ParticularsTable.Columns.Add("FinalSalePrice", GetType(Decimal))
        ParticularsTable.Columns.Add("MRP", GetType(String))
        ParticularsTable.Columns.Add("OrgSalePrice", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' One row per tax line. Amount is Decimal so the values can be summed directly, while
    ''' GSTPercent and Text are held as display strings.
    ''' </summary>
    Private Sub AddTaxColumns()
        taxCalcDT.Columns.Add("Type", GetType(String))
        taxCalcDT.Columns.Add("GSTPercent", GetType(String))
        taxCalcDT.Columns.Add("Text", GetType(String))
        taxCalcDT.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' Passes this form and a fixed numeric argument to NumericTypes.Execute. Its effect is defined
    ''' entirely inside that class.
    ''' </summary>
    Private Sub RunStartupCheck()
        Dim wc As NumericTypes
        wc = New NumericTypes
        wc.Execute(New Object() {Me}, 2000226)
    End Sub
    Private Sub LoadClientNames()
        Dim rule As New SqlCeDataAdapter
        Dim sqlcmd As SqlCeCommand
        Dim dscustomer As New DataSet
        Dim sqlSelect As String = Nothing

        sqlSelect = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"


        ' The shared _connection is opened only for the duration of the fill and closed again
        ' straight afterwards.
        _connection.Open()
        sqlcmd = New SqlCeCommand(sqlSelect, _connection)
        rule.SelectCommand = sqlcmd
        rule.Fill(dscustomer)
        rule.Dispose()
        sqlcmd.Dispose()
        _connection.Close()

        ' The handler is detached while the data source is assigned, because binding moves the
        ' selection to the first row and would otherwise raise SelectedIndexChanged as if a client
        ' had been chosen.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
        ClientComboBox.DataSource = dscustomer.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ' Clearing the text leaves the box empty after binding, so no client appears preselected.
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged

    End Sub
    Private Sub LoadGroups()
        Using itemcnn1 As New SqlCeConnection(ConnectionString)
            Using icmd1 As New SqlCeCommand("SELECT GroupName, Id from GroupMaster WHERE Deleted = 0 Order By GroupName ASC ", itemcnn1)
                Using adp1 As New SqlCeDataAdapter(icmd1)
                    ' The group list is loaded into _cartTable despite its name. The adapter opens
                    ' and closes itemcnn1 itself, and the filled table stays usable after the
                    ' Using blocks dispose the connection.
                    _cartTable = New DataTable
                    adp1.Fill(_cartTable)
                End Using
            End Using
        End Using

        CategoryGrid.RowTemplate.Height = 75
        CategoryGrid.DataSource = _cartTable
        CategoryGrid.Columns(1).Visible = False

    End Sub
    Private Sub OnGroupCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellClick

        ' Header clicks arrive with RowIndex -1 and are ignored. For example, clicking row 2 whose
        ' Id is 7 sets _reportTitle to "7", sets SelectedItemGroup to "2", and then searches
        ' products for that group.
        If e.RowIndex >= 0 Then
            _reportTitle = CategoryGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            SelectedItemGroup = e.RowIndex.ToString
            SearchProducts(_reportTitle, "GROUP")
        End If
    End Sub
    ''' <summary>
    ''' Runs after every binding of CategoryGrid, so no group row appears selected until the user
    ''' clicks one.
    ''' </summary>
    Private Sub OnGroupBindingComplete(ByVal sender As System.Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        CategoryGrid.ClearSelection()

    End Sub
    ''' <summary>
    ''' Sets the hand cursor whenever the mouse enters any cell, including header cells. Nothing in
    ''' this handler resets it.
    ''' </summary>
    Private Sub OnGroupCellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand

    End Sub


End Class
