' Builds the list of barcode labels to print, one row per product, with a header and two text
' lines per row. On load the form picks a label template, then fills the product combo either from
' the products of one purchase or from the full product lookup. Picking a product loads its
' details, and FillTemplateText fills the three text boxes by replacing tokens in the template
' text. AddItem copies those boxes into BarcodeTable, which backs ProductsGrid. A purchase handed
' over by DashboardForm is turned into rows automatically by repeating that same pick, fill and
' add sequence for each purchased product.
Imports System.Data.SqlServerCe

Partial Public Class BarcodeForm
  Inherits System.Windows.Forms.Form

  Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
  Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Caption39 As System.Windows.Forms.Label
  Friend WithEvents Caption36 As System.Windows.Forms.Label
  Friend WithEvents Line1TextBox As System.Windows.Forms.TextBox
  Friend WithEvents Caption35 As System.Windows.Forms.Label
  Friend WithEvents Line2TextBox As System.Windows.Forms.TextBox
  Friend WithEvents TemplatesGroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents TemplatesButton As System.Windows.Forms.Button
  Friend WithEvents SettingsGroupBox As System.Windows.Forms.GroupBox
  Friend WithEvents GenerateButton As System.Windows.Forms.Button
  Friend WithEvents FromTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Caption38 As System.Windows.Forms.Label
  Friend WithEvents AutoSaveCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents IncrementCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents MainPanel As System.Windows.Forms.Panel
  Friend WithEvents TotalLabel As System.Windows.Forms.Label
  Friend WithEvents Caption2 As System.Windows.Forms.Label
  Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn

  ''' <summary>
  ''' Order matters here: the items table must exist before any row is added, and ProductCode must
  ''' be set before LoadProducts reads it.
  ''' </summary>
  Private Sub LoadForm(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
    DefineItemsTable()
    ' Assigning SelectedIndex raises TemplateTypeCombo.SelectedIndexChanged, so ApplyTemplate
    ' loads template 0 before the saved preference is read.
    TemplateTypeCombo.SelectedIndex = 0
    ' In ZPL mode the template is fixed, so the template combo and the From box are hidden;
    ' otherwise the last chosen A4 template index is restored from AppConfig.
    If My.Forms.DashboardForm.UseZplBarcode = True Then
      Caption38.Visible = False
      FromTextBox.Visible = False
      Caption2.Visible = True
      TemplateTypeCombo.Visible = False
    Else
      Caption2.Visible = False
      TemplateTypeCombo.Visible = True
      _sqlConnection.Open()
      Dim ref As String = "Select ConfigValue from AppConfig where ConfigType = 'PREFERRED A4 BARCODE TYPE'"
      Dim refrdr As SqlCeDataReader = New SqlCeCommand(ref, _sqlConnection).ExecuteReader
      Dim index As Integer = 0
      If refrdr.Read Then
        If Not refrdr("ConfigValue") Is DBNull.Value Then
          ' The stored value is the combo index written by ApplyTemplate; a missing row or a null
          ' value falls back to index 0.
          index = CInt(refrdr("ConfigValue"))
        Else
          index = 0
        End If
      Else
        index = 0
      End If
      refrdr.Close() : _sqlConnection.Close()
      ' If this differs from 0 it fires ApplyTemplate again, which reloads that template and
      ' writes the preference back.
      TemplateTypeCombo.SelectedIndex = index
    End If
    If My.Forms.DashboardForm.DocumentType = "PURCHASE" Then
      Me.Text = "Purchased Items Barcode Generator"
      ' The dashboard hands over a purchase: ProductCode becomes "PURCHASE" and acts as the mode
      ' flag, and TemplateName holds the purchase transaction id used by the queries below.
      ProductCode = My.Forms.DashboardForm.DocumentType : TemplateName = My.Forms.DashboardForm.DocumentNumber
      ' The dashboard fields are cleared so the handover is used once and is not picked up again
      ' by a later form load.
      My.Forms.DashboardForm.DocumentNumber = String.Empty : My.Forms.DashboardForm.DocumentType = String.Empty : My.Forms.DashboardForm.CallerForm = String.Empty
    End If
    LoadProducts() : LoadCompanyName() : ProductsGrid.AutoGenerateColumns = False : LoadNextTrackId()
    If ProductCode = "PURCHASE" Then
      If My.Forms.DashboardForm.UseZplBarcode = True Then
        AddPurchaseRows()
      Else
        ' In A4 mode the purchase rows are only added when SelectedTemplate is set; Val turns it
        ' into the combo index before the rows are built.
        If SelectedTemplate <> String.Empty Then
          TemplateTypeCombo.SelectedIndex = Val(SelectedTemplate)
          AddPurchaseRows()
        End If
      End If
    End If
  End Sub
  ''' <summary>
  ''' Column order must match the argument order of Rows.Add in AddItem. Adding a column name twice
  ''' throws, so this runs once per form.
  ''' </summary>
  Private Sub DefineItemsTable()
    BarcodeTable.Columns.Add("ItemId", GetType(System.Int32)) : BarcodeTable.Columns.Add("ItemName", GetType(System.String))
    BarcodeTable.Columns.Add("HeaderText", GetType(System.String)) : BarcodeTable.Columns.Add("Line1", GetType(System.String))
    BarcodeTable.Columns.Add("Line2", GetType(System.String)) : BarcodeTable.Columns.Add("Qty", GetType(System.Int32))
  End Sub
  Private Sub AddPurchaseRows()
    For Each myrow As DataRow In _purchaseRows.Rows
      ' Setting SelectedValue also runs ProductChanged. The Text assignment keeps the name that
      ' AddItem looks up.
      ProductComboBox.SelectedValue = myrow("ProductId").ToString
      ProductComboBox.Text = myrow("ProductName").ToString
      ' The details are loaded directly so the boxes are filled even when setting SelectedValue
      ' did not change the selection and the handler did not run.
      LoadProductDetails(ProductComboBox.SelectedValue.ToString)
      FillTemplateText()
      ' AddItem reads the combo and text boxes filled above, so details and template text must be
      ' loaded before this call.
      AddItem(AddProductButton, EventArgs.Empty)
    Next
  End Sub
  ''' <summary>
  ''' The handler is detached while the data source is swapped, so binding does not trigger detail
  ''' loading for a product the user has not chosen.
  ''' </summary>
  Private Sub LoadProducts()
    RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductChanged
    If ProductCode = "PURCHASE" Then
      Dim ada As New SqlCeDataAdapter : Dim cmd As SqlCeCommand : Dim ds As New DataSet
      Dim commandText As String = Nothing
      ' Lists the non-deleted lines of the purchase in TemplateName, newest line first; a product
      ' bought on several lines appears several times.
      commandText = "SELECT PP.ProductId, PM.ProductName FROM PurchaseParticulars PP, ProductMaster PM WHERE PP.ProductId = PM.Id and PP.PurchaseTranId = @Id and PP.Deleted = 0 ORDER BY PP.Id desc"
      _sqlConnection.Open()
      cmd = New SqlCeCommand(commandText, _sqlConnection)
      cmd.Parameters.AddWithValue("@Id", TemplateName)
      ada.SelectCommand = cmd
      ada.Fill(ds) : ada.Dispose() : cmd.Dispose() : _sqlConnection.Close()
      _purchaseRows.Rows.Clear()
      ' The same table is both the combo source and the list AddPurchaseRows walks through.
      _purchaseRows = ds.Tables(0)
      ProductComboBox.DataSource = ds.Tables(0)
      ProductComboBox.ValueMember = "ProductId"
      ProductComboBox.DisplayMember = "ProductName"
    Else
      ProductComboBox.ValueMember = "Id"
      ProductComboBox.DisplayMember = "ProductName"
      ProductComboBox.DataSource = BillingData.LoadLookupTable("product")
    End If
    ' Clearing the text leaves no product shown until the user picks one.
    ProductComboBox.Text = ""
    AddHandler ProductComboBox.SelectedIndexChanged, AddressOf ProductChanged
  End Sub
  ''' <summary>
  ''' Loads the three template strings for the chosen template, then saves the combo index as the
  ''' preferred A4 template.
  ''' </summary>
  Private Sub ApplyTemplate(ByVal sender As Object, ByVal e As EventArgs) Handles TemplateTypeCombo.SelectedIndexChanged
    _sqlConnection.Open()
    Dim querysearch As String
    If My.Forms.DashboardForm.UseZplBarcode = True Then
      ' ZPL mode always uses this one template, whatever the combo shows.
      querysearch = "Select * from BarcodeTemplates WHERE TemplateName = 'ZPL TEMPLATE 1'"
    Else
      querysearch = "Select * from BarcodeTemplates WHERE TemplateName = @TemplateName"
    End If
    Dim mysearchcommand As New SqlCeCommand(querysearch, _sqlConnection)
    mysearchcommand.Parameters.AddWithValue("TemplateName", TemplateTypeCombo.SelectedItem.ToString)
    Dim reader As SqlCeDataReader = mysearchcommand.ExecuteReader
    If reader.Read Then
      ' A null column keeps whatever template text was loaded before.
      If reader("HeaderText") IsNot DBNull.Value Then _headerTemplate = reader("HeaderText").ToString()
      If reader("Line1Text") IsNot DBNull.Value Then _line1Template = reader("Line1Text").ToString()
      ' The Line2Text column goes into _headerText, which FillTemplateText expands into
      ' Line2TextBox.
      If reader("Line2Text") IsNot DBNull.Value Then _headerText = reader("Line2Text").ToString()
    Else
      MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      reader.Close() : _sqlConnection.Close()
      Exit Sub
    End If
    reader.Close()
    ' All statements after Then belong to the If: when _isLoaded is set, the flag is reset and the
    ' method returns without saving the preference.
    If _isLoaded = True Then _isLoaded = False : _sqlConnection.Close() : Exit Sub
    Dim alreadyexists As Boolean = False
    querysearch = "Select ConfigValue from AppConfig where ConfigType = 'PREFERRED A4 BARCODE TYPE'"
    reader = New SqlCeCommand(querysearch, _sqlConnection).ExecuteReader
    If reader.Read Then alreadyexists = True
    reader.Close()
    ' AppConfig has no upsert here, so the existing row decides between UPDATE and INSERT.
    If alreadyexists = True Then
      querysearch = "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
    Else
      querysearch = "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
    End If
    Dim transaction1 As SqlCeTransaction = _sqlConnection.BeginTransaction()
    Using sqlcmd As New SqlCeCommand()
      With sqlcmd
        .Transaction = transaction1
        .Connection = _sqlConnection
        .CommandType = CommandType.Text
        .CommandText = querysearch
        With sqlcmd.Parameters
          .AddWithValue("@ConfigValue", TemplateTypeCombo.SelectedIndex)
          .AddWithValue("@ConfigType", "PREFERRED A4 BARCODE TYPE")
        End With
        ' On failure the transaction is rolled back, the connection closed, the user told and the
        ' first 250 characters of the error logged; Commit is never reached.
        Try : sqlcmd.ExecuteNonQuery() : Catch ex1 As Exception
          Try : transaction1.Rollback() : Catch ex As Exception
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Select 1 RB")
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
          End Try
          If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
          MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
          DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Barcode Select 1") : Exit Sub
        End Try
      End With
    End Using
    transaction1.Commit(CommitMode.Immediate)
    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
  End Sub
  Private Sub ProductChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ProductComboBox.SelectedIndexChanged
    If Not ProductComboBox.SelectedIndex = -1 Then
      LoadProductDetails(ProductComboBox.SelectedValue.ToString())
      FillTemplateText()
    End If
  End Sub
  ''' <summary>
  ''' Despite its name, itemname carries the product Id used in the WHERE clause.
  ''' </summary>
  Private Sub LoadProductDetails(ByVal itemname As String)
    Dim querysearch As String
    _sqlConnection.Open()
    querysearch = "Select ProductName, PrintName, MRP, SalePrice, ProductCode, UoM from ProductMaster where Deleted = 0 and Id = @Id"
    Dim mysearchcommand As New SqlCeCommand(querysearch, _sqlConnection)
    mysearchcommand.Parameters.AddWithValue("Id", itemname)
    Dim reader As SqlCeDataReader = mysearchcommand.ExecuteReader
    If reader.Read Then
      If reader("ProductName") IsNot DBNull.Value Then _productName = reader("ProductName").ToString()
      ' Both statements after Then run only when PrintName is not null, so the header box is
      ' prefilled with the print name.
      If reader("PrintName") IsNot DBNull.Value Then _printName = reader("PrintName").ToString() : HeaderTextBox.Text = _printName
      ' Prices are kept as two-decimal text, for example an MRP of 45 becomes "45.00".
      If reader("MRP") IsNot DBNull.Value Then _mrp = Format(reader("MRP"), "0.00")
      If reader("SalePrice") IsNot DBNull.Value Then _priceText = Format(reader("SalePrice"), "0.00")
      If reader("ProductCode") IsNot DBNull.Value Then _productCode = reader("ProductCode").ToString()
      ' A null column leaves the value from the previously loaded product in the field.
      If reader("UoM") IsNot DBNull.Value Then _totalText = reader("UoM").ToString()
    End If
    reader.Close()
    ' The quantity defaults to 1 unless the purchase line supplies one.
    QtyTextBox.Text = "1"
    If ProductCode = "PURCHASE" Then
      querysearch = "Select Qty from PurchaseParticulars where PurchaseTranId = @Id and ProductId = @ProductId and Deleted = 0"
      Dim mysearchcommand2 As New SqlCeCommand(querysearch, _sqlConnection)
      mysearchcommand2.Parameters.AddWithValue("ProductId", itemname)
      mysearchcommand2.Parameters.AddWithValue("Id", TemplateName)
      reader = mysearchcommand2.ExecuteReader
      If reader.Read Then
        ' Math.Round on a Double rounds half to even, so 2.6 becomes 3 and 2.5 becomes 2.
        If Not reader("Qty") Is DBNull.Value Then QtyTextBox.Text = Math.Round(Val(reader("Qty").ToString()))
      End If
      reader.Close()
    End If
    _sqlConnection.Close() : QtyTextBox.Focus()
  End Sub
  Private Sub LoadCompanyName()
    _sqlConnection.Open()
    Dim querysearch As String = "Select CompanyName from CompanySetup"
    Dim reader As SqlCeDataReader = New SqlCeCommand(querysearch, _sqlConnection).ExecuteReader
    ' Only the first CompanySetup row is used.
    If reader.Read Then If Not reader("CompanyName") Is DBNull.Value Then _companyName = reader("CompanyName").ToString()
    reader.Close() : _sqlConnection.Close()
  End Sub

  ''' <summary>
  ''' Each template string gets the same token replacements; a token the template does not contain
  ''' is left alone. For example "#PRINTNAME# MRP #MRP#" with print name Soap and MRP 45 becomes
  ''' "Soap MRP 45.00".
  ''' </summary>
  Private Sub FillTemplateText()
    Dim itemname As String = String.Empty : Dim val As String = String.Empty : Dim val2 As String = String.Empty
    itemname = _headerTemplate
    itemname = itemname.Replace("#PRODUCTNAME#", _productName) : itemname = itemname.Replace("#PRINTNAME#", _printName)
    itemname = itemname.Replace("#COMPANYNAME#", _companyName) : itemname = itemname.Replace("#MRP#", _mrp)
    itemname = itemname.Replace("#SALEPRICE#", _priceText) : itemname = itemname.Replace("#ITEMCODE#", _productCode)
    ' #MMM# becomes the current month abbreviation and #YYYY# the four-digit year, both taken at
    ' fill time.
    itemname = itemname.Replace("#UNIT#", _totalText) : itemname = itemname.Replace("#MMM#", Format(Now, "MMM"))
    itemname = itemname.Replace("#YYYY#", Format(Now, "yyyy"))
    ' This overwrites the print name that LoadProductDetails put into the header box.
    HeaderTextBox.Text = itemname
    val = _line1Template
    val = val.Replace("#PRODUCTNAME#", _productName) : val = val.Replace("#PRINTNAME#", _printName)
    val = val.Replace("#COMPANYNAME#", _companyName) : val = val.Replace("#MRP#", _mrp)
    val = val.Replace("#SALEPRICE#", _priceText) : val = val.Replace("#ITEMCODE#", _productCode)
    val = val.Replace("#UNIT#", _totalText) : val = val.Replace("#MMM#", Format(Now, "MMM"))
    val = val.Replace("#YYYY#", Format(Now, "yyyy"))
    Line1TextBox.Text = val
    val2 = _headerText
    val2 = val2.Replace("#PRODUCTNAME#", _productName) : val2 = val2.Replace("#PRINTNAME#", _printName)
    val2 = val2.Replace("#COMPANYNAME#", _companyName) : val2 = val2.Replace("#MRP#", _mrp)
    val2 = val2.Replace("#SALEPRICE#", _priceText) : val2 = val2.Replace("#ITEMCODE#", _productCode)
    val2 = val2.Replace("#UNIT#", _totalText) : val2 = val2.Replace("#MMM#", Format(Now, "MMM"))
    val2 = val2.Replace("#YYYY#", Format(Now, "yyyy"))
    Line2TextBox.Text = val2
  End Sub
  ''' <summary>
  ''' Reads the combo and the three text boxes, checks them, then adds a new row or increases the
  ''' quantity of the product's existing row.
  ''' </summary>
  Private Sub AddItem(ByVal sender As Object, ByVal e As EventArgs) Handles AddProductButton.Click
    Dim itemname As String = Trim(ProductComboBox.Text) : Dim itemid As String = BillingData.GetProductIdByName(itemname)
    Dim qty As String = Trim(QtyTextBox.Text) : Dim heading As String = Trim(HeaderTextBox.Text)
    Dim line1 As String = Trim(Line1TextBox.Text) : Dim line2 As String = Trim(Line2TextBox.Text)
    ' Only an empty name or an empty quantity stops the add here; a zero, negative or non-numeric
    ' quantity passes and is replaced by 1 below.
    If itemname = "" OrElse qty = "" Then
      If itemname = "" Then ProductErrorIcon.Visible = True Else ProductErrorIcon.Visible = False
      If qty = "" Or CDec(Val(qty)) <= 0 Then QuantityErrorIcon.Visible = True Else QuantityErrorIcon.Visible = False
      MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
    End If
    ProductErrorIcon.Visible = False : QuantityErrorIcon.Visible = False
    If Not DatabaseChecks.ProductNameExists(Trim(ProductComboBox.Text)) Then ProductErrorIcon.Visible = True : MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", Trim(ProductComboBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : ProductComboBox.Focus() : Exit Sub
    ProductErrorIcon.Visible = False
    ' CInt rounds half to even, so "2.7" becomes 3, while "0", "-4" or "abc" all end up as 1.
    qty = CInt(Val(qty)).ToString() : If Val(qty) <= 0 Then qty = "1"
    Dim i As Integer = 0
    ' A product that is not in the table gives Nothing from FirstOrDefault, IndexOf then returns
    ' -1, and a new row is added.
    i = BarcodeTable.Rows.IndexOf(BarcodeTable.Select(String.Format("ItemId = {0}", itemid)).FirstOrDefault)
    If i < 0 Then
      BarcodeTable.Rows.Add(CInt(itemid), itemname, heading, line1, line2, qty)
    Else
      ' A repeated product only adds to the quantity, for example 3 plus 2 gives 5; the header and
      ' lines from the first add are kept.
      BarcodeTable.Rows(i)("Qty") = (CInt(qty) + CInt(BarcodeTable.Rows(i)("Qty")))
    End If
    ProductsGrid.RowTemplate.Height = 30
    ProductsGrid.DataSource = BarcodeTable
    ProductsGrid.ClearSelection()
    ' Scrolls so the newest row is visible.
    ProductsGrid.FirstDisplayedScrollingRowIndex = ProductsGrid.RowCount - 1
    ' After the first item the template cannot be changed, so every queued row uses the same
    ' template.
    If TemplateTypeCombo.Enabled = True Then TemplateTypeCombo.Enabled = False
    ProductComboBox.Text = ""
    QtyTextBox.Text = ""
    HeaderTextBox.Text = ""
    Line1TextBox.Text = ""
    Line2TextBox.Text = ""
    ProductComboBox.Focus()
    UpdateLabelEstimate()
  End Sub

End Class
