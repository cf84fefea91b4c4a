' Prepares the sale invoice form when it opens. Saved defaults decide which price, unit, serial
' and cess fields are editable or visible, and the dashboard's default picks the invoice type
' without running the type-change handler. Unit and cess lookups are then bound, and empty tables
' are built for the item and tax grids. Load ends by taking the document number left on the
' dashboard form, clearing it there, and loading that product, or by closing the form if none was
' left. Print and dashboard settings are reloaded only once the form is shown.
Imports System.Data.SqlServerCe
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing

Partial Public Class SaleInvoiceForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ClientGroup As GroupBox
    Friend WithEvents MobileBox As TextBox
    Friend WithEvents ClientErrorIcon As PictureBox
    Friend WithEvents ClientBox As TextBox
    Friend WithEvents ClientNameRequiredLabel As Label
    Friend WithEvents ClientNameLabel As Label
    Friend WithEvents TypeCombo As ComboBox
    Friend WithEvents TypeHintLabel As Label
    Friend WithEvents InfoLabelA As Label
    Friend WithEvents InfoLabelB As Label
    Friend WithEvents DetailsGroup As GroupBox
    Friend WithEvents ItemLabel As Label
    Friend WithEvents SerialNoBox As TextBox
    Friend WithEvents SerialNoLabel As Label
    Friend WithEvents UomCombo As ComboBox
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents DescriptionBox As TextBox
    Friend WithEvents InfoIconA As PictureBox
    Friend WithEvents SalePriceErrorIcon As PictureBox
    Friend WithEvents QtyErrorIcon2 As PictureBox
    Friend WithEvents SignLabelOne As Label
    Friend WithEvents InfoLabelC As Label
    Friend WithEvents SignLabelTwo As Label
    Friend WithEvents DiscountBox As TextBox
    Friend WithEvents InfoLabelD As Label
    Friend WithEvents InfoLabelE As Label
    Friend WithEvents InfoLabelF As Label
    Friend WithEvents InfoLabelG As Label
    Friend WithEvents TotalPriceBox As TextBox
    Friend WithEvents InfoLabelH As Label
    Friend WithEvents SalePriceBox As TextBox
    Friend WithEvents InfoLabelI As Label
    Friend WithEvents InfoLabelJ As Label
    Friend WithEvents QtyBox As TextBox
    Friend WithEvents InfoLabelK As Label
    Friend WithEvents LayoutPanel2 As TableLayoutPanel
    Friend WithEvents ItemsGrid As DataGridView
    Friend WithEvents ItemsGridTextColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents TotalsGroup2 As GroupBox
    Friend WithEvents SaveButton2 As Button
    Friend WithEvents PriceInfoLabel2 As Label
    Friend WithEvents MobileErrorIcon2 As PictureBox
    Friend WithEvents PrintButton2 As Button
    Friend WithEvents HintProvider As ToolTip
    Friend WithEvents SalePriceCalcButton As PictureBox
    Friend WithEvents DiscountCalcButton As PictureBox
    Friend WithEvents ExpiryDateLabel As Label
    Friend WithEvents CessCombo As ComboBox
    Friend WithEvents InfoLabelL As Label
    Friend WithEvents AreaCalcLink As LinkLabel

    Dim GstBillId As Integer
    Friend NewBillItemDt As DataTable
    Dim GstInvoiceTotalDt As DataTable
    ''' <summary>
    ''' Filled in the Shown handler from BillingData.GetPrintInvoiceType("N.B"), so it is unset
    ''' while Load runs.
    ''' </summary>
    Dim UnformatedSerialNo As String
    ''' <summary>
    ''' Caption prefix that matches Defaults.SerialLabel, for example "Batch No. :" or the fallback
    ''' "S/N :".
    ''' </summary>
    Dim serialtext As String

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' With ShowRate on, the sale price can be typed and its calculator button shows; otherwise
        ' the price box is read-only and the button is hidden.
        If Defaults.ShowRate = True Then
            SalePriceBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceBox.ReadOnly = True
        End If
        ' When Defaults.ShowLogo is set, the unit combo is disabled and drawn in Simple style, so
        ' no unit can be picked from a drop-down.
        If Defaults.ShowLogo = True Then
            UomCombo.Enabled = False
            UomCombo.DropDownStyle = ComboBoxStyle.Simple
        End If
        ' Any SerialLabel value other than the three listed falls to "Serial No." with the "S/N :"
        ' prefix.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialNoLabel.Text = "Part No."
                serialtext = "Part No. :"
            Case "Barcode"
                SerialNoLabel.Text = "Barcode"
                serialtext = "Barcode :"
            Case "Batch No"
                SerialNoLabel.Text = "Batch No."
                serialtext = "Batch No. :"
            Case Else
                SerialNoLabel.Text = "Serial No."
                serialtext = "S/N :"
        End Select
        ' With the serial column hidden, the description box is widened to 882 pixels.
        If Defaults.ShowSerialColumn = False Then
            SerialNoBox.Visible = False
            SerialNoLabel.Visible = False
            DescriptionBox.Width = 882
        End If
        SetSerialLabels()
        Me.Text = "One Click Sale - Unsaved Invoice"
        supplyMode = My.Forms.DashboardForm.DefaultTaxMethod
        ' The handler is detached while SelectedIndex is set, so ApplyTaxMode does not run during
        ' load, then reattached so later user changes still apply it. "GST" selects index 1, "Bill
        ' of Supply" selects 2, and any other value selects 0.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
                TypeCombo.SelectedIndex = 1
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
            Case "Bill of Supply"
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
                TypeCombo.SelectedIndex = 2
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
            Case Else
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
                TypeCombo.SelectedIndex = 0
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.OnTypeChanged
        End Select

        ' Cess can be chosen, and is reached by Tab, only when GST cess is enabled on the
        ' dashboard.
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            CessCombo.Enabled = True
            CessCombo.TabStop = True
        Else
            CessCombo.Enabled = False
            CessCombo.TabStop = False
        End If

        ' When the type may be changed, focus starts on the type combo.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeCombo.Enabled = False
        Else
            TypeCombo.Enabled = True
            TypeCombo.Focus()
        End If
        BindUnits()
        BindCessRates()
        CreateItemsTable()
        CreateTaxTable()
        ' The dashboard's DocumentNumber is a one-shot handoff. It is copied to _pendingCode and
        ' cleared before LoadProduct runs, so the next form opened does not reuse it. If it is
        ' empty, the form closes during Load.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            Me.Close()
        Else
            _pendingCode = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadProduct(_pendingCode)
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load has finished and the form is displayed, so these settings load after the
    ''' product.
    ''' </summary>
    Private Sub LoadSettingsOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        UnformatedSerialNo = BillingData.GetPrintInvoiceType("N.B")
        My.Forms.DashboardForm.LoadSettings()
        LoadPrintSettings()
    End Sub

    ''' <summary>
    ''' Qty, TotalPrice and the tax and discount rates are stored as strings, while SalePrice,
    ''' FinalSalePrice and MRP are Decimal, so code reading the rows must parse the string columns.
    ''' This must run once per table, because adding a column name that already exists throws.
    ''' </summary>
    Private Sub CreateItemsTable()
        ItemsTable.Columns.Add("Id", GetType(Int32))
        ItemsTable.Columns.Add("ItemId", GetType(Int32))
        ItemsTable.Columns.Add("ItemName", GetType(String))
        ItemsTable.Columns.Add("UoM", GetType(String))
        ItemsTable.Columns.Add("Qty", GetType(String))
        ItemsTable.Columns.Add("SalePrice", GetType(Decimal))
        ItemsTable.Columns.Add("TotalPrice", GetType(String))
        ItemsTable.Columns.Add("CgstRate", GetType(String))
        ItemsTable.Columns.Add("SgstRate", GetType(String))
        ItemsTable.Columns.Add("IgstRate", GetType(String))
        ItemsTable.Columns.Add("DiscountPercent", GetType(String))
        ItemsTable.Columns.Add("Description", GetType(String))
        ItemsTable.Columns.Add("ItemNameDescription", GetType(String))
        ItemsTable.Columns.Add("SerialNo", GetType(String))
        ItemsTable.Columns.Add("FinalSalePrice", GetType(Decimal))
        ItemsTable.Columns.Add("MRP", GetType(Decimal))
        ItemsTable.Columns.Add("ExpiryDate", GetType(String))
        ItemsTable.Columns.Add("CessRate", GetType(String))
    End Sub

    Private Sub CreateTaxTable()
        'Grid 2 table
        _detailsTable.Columns.Add("Type", GetType(String))
        _detailsTable.Columns.Add("GstPercent", GetType(String))
        _detailsTable.Columns.Add("Text", GetType(String))
        _detailsTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Only copies Defaults.CurrencySymbol onto the two sign labels.
    ''' </summary>
    Private Sub SetSerialLabels()
        SignLabelOne.Text = Defaults.CurrencySymbol
        SignLabelTwo.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource. Text is cleared after binding
    ''' because binding selects the first unit, and clearing it leaves no unit chosen.
    ''' </summary>
    Private Sub BindUnits()
        UomCombo.ValueMember = "UnitName"
        UomCombo.DisplayMember = "UnitName"
        UomCombo.DataSource = BillingData.LoadLookupTable("unit")
        UomCombo.Text = ""
    End Sub

    ''' <summary>
    ''' Same pattern as BindUnits: cess rates come from the "cessrates" lookup, and the combo starts
    ''' with no rate shown.
    ''' </summary>
    Private Sub BindCessRates()
        CessCombo.ValueMember = "CessRate"
        CessCombo.DisplayMember = "CessRate"
        CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        CessCombo.Text = ""
    End Sub

    ''' <summary>
    ''' Every type change made after load re-applies the tax mode.
    ''' </summary>
    Private Sub OnTypeChanged(sender As Object, e As EventArgs) Handles TypeCombo.SelectedIndexChanged
        ApplyTaxMode()
    End Sub

End Class
