<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderDetailsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OrderDetailsForm))
        Me.OrderDateCaption = New System.Windows.Forms.Label()
        Me.OrderIdCaption = New System.Windows.Forms.Label()
        Me.CustomerCaption = New System.Windows.Forms.Label()
        Me.ContactNoCaption = New System.Windows.Forms.Label()
        Me.EmailIdCaption = New System.Windows.Forms.Label()
        Me.AddressCaption = New System.Windows.Forms.Label()
        Me.TotalAmountCaption = New System.Windows.Forms.Label()
        Me.DeliveryTypeCaption = New System.Windows.Forms.Label()
        Me.DeliveryChargesCaption = New System.Windows.Forms.Label()
        Me.NotesCaption = New System.Windows.Forms.Label()
        Me.OrderDateValue = New System.Windows.Forms.Label()
        Me.OrderIdValue = New System.Windows.Forms.Label()
        Me.ClientNameValue = New System.Windows.Forms.Label()
        Me.ContactNoValue = New System.Windows.Forms.Label()
        Me.EmailIdValue = New System.Windows.Forms.Label()
        Me.AddressValue = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeliveryTypeValue = New System.Windows.Forms.Label()
        Me.DeliveryChargesValue = New System.Windows.Forms.Label()
        Me.TotalAmountValue = New System.Windows.Forms.Label()
        Me.NotesValue = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.CouponValue = New System.Windows.Forms.Label()
        Me.CouponCaption = New System.Windows.Forms.Label()
        Me.ShippingDetailsLink = New System.Windows.Forms.LinkLabel()
        Me.DeliveryDetailsLink = New System.Windows.Forms.LinkLabel()
        Me.CancelReasonLink = New System.Windows.Forms.LinkLabel()
        Me.CancelOrderLink = New System.Windows.Forms.LinkLabel()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.CopyOrderButton = New System.Windows.Forms.PictureBox()
        Me.PrintOrderButton = New System.Windows.Forms.PictureBox()
        Me.ResetStatusButton = New System.Windows.Forms.PictureBox()
        Me.ExistingClientLabel = New System.Windows.Forms.Label()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.PaymentTypeLabel = New System.Windows.Forms.Label()
        Me.DiscountValue = New System.Windows.Forms.Label()
        Me.DiscountCaption = New System.Windows.Forms.Label()
        Me.SubTotalValue = New System.Windows.Forms.Label()
        Me.SubTotalCaption = New System.Windows.Forms.Label()
        Me.StatusButton = New System.Windows.Forms.Button()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopyOrderButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintOrderButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResetStatusButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OrderDateCaption
        '
        Me.OrderDateCaption.AutoSize = True
        Me.OrderDateCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderDateCaption.ForeColor = System.Drawing.Color.Gray
        Me.OrderDateCaption.Location = New System.Drawing.Point(12, 9)
        Me.OrderDateCaption.Name = "Label1"
        Me.OrderDateCaption.Size = New System.Drawing.Size(64, 15)
        Me.OrderDateCaption.TabIndex = 0
        Me.OrderDateCaption.Text = "Order Date"
        '
        'OrderIdCaption
        '
        Me.OrderIdCaption.AutoSize = True
        Me.OrderIdCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderIdCaption.ForeColor = System.Drawing.Color.Gray
        Me.OrderIdCaption.Location = New System.Drawing.Point(357, 9)
        Me.OrderIdCaption.Name = "Label2"
        Me.OrderIdCaption.Size = New System.Drawing.Size(51, 15)
        Me.OrderIdCaption.TabIndex = 1
        Me.OrderIdCaption.Text = "Order ID"
        '
        'CustomerCaption
        '
        Me.CustomerCaption.AutoSize = True
        Me.CustomerCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerCaption.ForeColor = System.Drawing.Color.Gray
        Me.CustomerCaption.Location = New System.Drawing.Point(12, 61)
        Me.CustomerCaption.Name = "Label4"
        Me.CustomerCaption.Size = New System.Drawing.Size(59, 15)
        Me.CustomerCaption.TabIndex = 3
        Me.CustomerCaption.Text = "Customer"
        '
        'ContactNoCaption
        '
        Me.ContactNoCaption.AutoSize = True
        Me.ContactNoCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNoCaption.ForeColor = System.Drawing.Color.Gray
        Me.ContactNoCaption.Location = New System.Drawing.Point(357, 61)
        Me.ContactNoCaption.Name = "Label5"
        Me.ContactNoCaption.Size = New System.Drawing.Size(71, 15)
        Me.ContactNoCaption.TabIndex = 4
        Me.ContactNoCaption.Text = "Contact No."
        '
        'EmailIdCaption
        '
        Me.EmailIdCaption.AutoSize = True
        Me.EmailIdCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailIdCaption.ForeColor = System.Drawing.Color.Gray
        Me.EmailIdCaption.Location = New System.Drawing.Point(702, 9)
        Me.EmailIdCaption.Name = "Label6"
        Me.EmailIdCaption.Size = New System.Drawing.Size(50, 15)
        Me.EmailIdCaption.TabIndex = 5
        Me.EmailIdCaption.Text = "Email ID"
        '
        'AddressCaption
        '
        Me.AddressCaption.AutoSize = True
        Me.AddressCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressCaption.ForeColor = System.Drawing.Color.Gray
        Me.AddressCaption.Location = New System.Drawing.Point(12, 113)
        Me.AddressCaption.Name = "Label7"
        Me.AddressCaption.Size = New System.Drawing.Size(49, 15)
        Me.AddressCaption.TabIndex = 6
        Me.AddressCaption.Text = "Address"
        '
        'TotalAmountCaption
        '
        Me.TotalAmountCaption.AutoSize = True
        Me.TotalAmountCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmountCaption.ForeColor = System.Drawing.Color.Gray
        Me.TotalAmountCaption.Location = New System.Drawing.Point(798, 456)
        Me.TotalAmountCaption.Name = "Label8"
        Me.TotalAmountCaption.Size = New System.Drawing.Size(79, 15)
        Me.TotalAmountCaption.TabIndex = 7
        Me.TotalAmountCaption.Text = "Total Amount"
        '
        'DeliveryTypeCaption
        '
        Me.DeliveryTypeCaption.AutoSize = True
        Me.DeliveryTypeCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryTypeCaption.ForeColor = System.Drawing.Color.Gray
        Me.DeliveryTypeCaption.Location = New System.Drawing.Point(12, 383)
        Me.DeliveryTypeCaption.Name = "Label9"
        Me.DeliveryTypeCaption.Size = New System.Drawing.Size(76, 15)
        Me.DeliveryTypeCaption.TabIndex = 8
        Me.DeliveryTypeCaption.Text = "Delivery Type"
        '
        'DeliveryChargesCaption
        '
        Me.DeliveryChargesCaption.AutoSize = True
        Me.DeliveryChargesCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryChargesCaption.ForeColor = System.Drawing.Color.Gray
        Me.DeliveryChargesCaption.Location = New System.Drawing.Point(798, 428)
        Me.DeliveryChargesCaption.Name = "Label10"
        Me.DeliveryChargesCaption.Size = New System.Drawing.Size(95, 15)
        Me.DeliveryChargesCaption.TabIndex = 9
        Me.DeliveryChargesCaption.Text = "Delivery Charges"
        '
        'NotesCaption
        '
        Me.NotesCaption.AutoSize = True
        Me.NotesCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesCaption.ForeColor = System.Drawing.Color.Gray
        Me.NotesCaption.Location = New System.Drawing.Point(14, 435)
        Me.NotesCaption.Name = "Label11"
        Me.NotesCaption.Size = New System.Drawing.Size(38, 15)
        Me.NotesCaption.TabIndex = 10
        Me.NotesCaption.Text = "Notes"
        '
        'OrderDateValue
        '
        Me.OrderDateValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderDateValue.Location = New System.Drawing.Point(14, 29)
        Me.OrderDateValue.Name = "lblorderdate"
        Me.OrderDateValue.Size = New System.Drawing.Size(323, 17)
        Me.OrderDateValue.TabIndex = 12
        Me.OrderDateValue.Text = "----"
        '
        'OrderIdValue
        '
        Me.OrderIdValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OrderIdValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderIdValue.Location = New System.Drawing.Point(359, 29)
        Me.OrderIdValue.Name = "lblorderid"
        Me.OrderIdValue.Size = New System.Drawing.Size(315, 17)
        Me.OrderIdValue.TabIndex = 13
        Me.OrderIdValue.Text = "----"
        '
        'ClientNameValue
        '
        Me.ClientNameValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameValue.Location = New System.Drawing.Point(14, 81)
        Me.ClientNameValue.Name = "lblclient"
        Me.ClientNameValue.Size = New System.Drawing.Size(323, 32)
        Me.ClientNameValue.TabIndex = 15
        Me.ClientNameValue.Text = "----"
        '
        'ContactNoValue
        '
        Me.ContactNoValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ContactNoValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNoValue.Location = New System.Drawing.Point(359, 81)
        Me.ContactNoValue.Name = "lblcontact"
        Me.ContactNoValue.Size = New System.Drawing.Size(290, 17)
        Me.ContactNoValue.TabIndex = 19
        Me.ContactNoValue.Text = "----"
        '
        'EmailIdValue
        '
        Me.EmailIdValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailIdValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailIdValue.Location = New System.Drawing.Point(704, 29)
        Me.EmailIdValue.Name = "lblemailid"
        Me.EmailIdValue.Size = New System.Drawing.Size(340, 32)
        Me.EmailIdValue.TabIndex = 20
        Me.EmailIdValue.Text = "----"
        '
        'AddressValue
        '
        Me.AddressValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddressValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressValue.Location = New System.Drawing.Point(13, 133)
        Me.AddressValue.Name = "lbladdress"
        Me.AddressValue.Size = New System.Drawing.Size(1031, 39)
        Me.AddressValue.TabIndex = 21
        Me.AddressValue.Text = "----"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemCodeColumn, Me.ItemNameColumn, Me.QuantityColumn, Me.UnitColumn, Me.PriceColumn, Me.MrpColumn, Me.AmountColumn})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle16
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(14, 175)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(1029, 188)
        Me.ItemsGrid.TabIndex = 52
        Me.ItemsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 60
        '
        'ItemCodeColumn
        '
        Me.ItemCodeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemCodeColumn.DataPropertyName = "ItemCode"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemCodeColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.ItemCodeColumn.HeaderText = "Item Code"
        Me.ItemCodeColumn.Name = "GSTRate"
        Me.ItemCodeColumn.ReadOnly = True
        Me.ItemCodeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.ItemNameColumn.FillWeight = 97.46193!
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "Session"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemNameColumn.Width = 377
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UnitColumn
        '
        Me.UnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitColumn.DataPropertyName = "Unit"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UnitColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.UnitColumn.HeaderText = "Unit"
        Me.UnitColumn.Name = "UoM"
        Me.UnitColumn.ReadOnly = True
        Me.UnitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UnitColumn.Width = 75
        '
        'PriceColumn
        '
        Me.PriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.PriceColumn.HeaderText = "Price/Unit"
        Me.PriceColumn.Name = "PurchasePrice"
        Me.PriceColumn.ReadOnly = True
        Me.PriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PriceColumn.Width = 108
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.MrpColumn.HeaderText = "MRP"
        Me.MrpColumn.Name = "Discount"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MrpColumn.Width = 108
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "TotalPrice"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AmountColumn.Width = 125
        '
        'DeliveryTypeValue
        '
        Me.DeliveryTypeValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryTypeValue.Location = New System.Drawing.Point(14, 403)
        Me.DeliveryTypeValue.Name = "lbldeliverytype"
        Me.DeliveryTypeValue.Size = New System.Drawing.Size(339, 17)
        Me.DeliveryTypeValue.TabIndex = 53
        Me.DeliveryTypeValue.Text = "----"
        '
        'DeliveryChargesValue
        '
        Me.DeliveryChargesValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryChargesValue.Location = New System.Drawing.Point(899, 426)
        Me.DeliveryChargesValue.Name = "lbldeliverycharges"
        Me.DeliveryChargesValue.Size = New System.Drawing.Size(145, 17)
        Me.DeliveryChargesValue.TabIndex = 54
        Me.DeliveryChargesValue.Text = "----"
        Me.DeliveryChargesValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TotalAmountValue
        '
        Me.TotalAmountValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmountValue.Location = New System.Drawing.Point(899, 456)
        Me.TotalAmountValue.Name = "lbltotalamount"
        Me.TotalAmountValue.Size = New System.Drawing.Size(145, 30)
        Me.TotalAmountValue.TabIndex = 55
        Me.TotalAmountValue.Text = "----"
        Me.TotalAmountValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NotesValue
        '
        Me.NotesValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NotesValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesValue.Location = New System.Drawing.Point(15, 455)
        Me.NotesValue.Name = "lblnotes"
        Me.NotesValue.Size = New System.Drawing.Size(659, 47)
        Me.NotesValue.TabIndex = 56
        Me.NotesValue.Text = "----"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Green
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(946, 0)
        Me.StatusLabel.Name = "lblstatus"
        Me.StatusLabel.Size = New System.Drawing.Size(110, 18)
        Me.StatusLabel.TabIndex = 294
        Me.StatusLabel.Text = "OPEN"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Location = New System.Drawing.Point(-72, 556)
        Me.FooterPanel.Name = "Panel2"
        Me.FooterPanel.Size = New System.Drawing.Size(1200, 5)
        Me.FooterPanel.TabIndex = 295
        '
        'CouponValue
        '
        Me.CouponValue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CouponValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CouponValue.Location = New System.Drawing.Point(359, 403)
        Me.CouponValue.Name = "lblcoupon"
        Me.CouponValue.Size = New System.Drawing.Size(315, 17)
        Me.CouponValue.TabIndex = 297
        Me.CouponValue.Text = "----"
        '
        'CouponCaption
        '
        Me.CouponCaption.AutoSize = True
        Me.CouponCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CouponCaption.ForeColor = System.Drawing.Color.Gray
        Me.CouponCaption.Location = New System.Drawing.Point(357, 383)
        Me.CouponCaption.Name = "Label13"
        Me.CouponCaption.Size = New System.Drawing.Size(129, 15)
        Me.CouponCaption.TabIndex = 296
        Me.CouponCaption.Text = "Discount Coupon Used"
        '
        'ShippingDetailsLink
        '
        Me.ShippingDetailsLink.AutoSize = True
        Me.ShippingDetailsLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShippingDetailsLink.Location = New System.Drawing.Point(166, 534)
        Me.ShippingDetailsLink.Name = "LinkShippingDetails"
        Me.ShippingDetailsLink.Size = New System.Drawing.Size(92, 15)
        Me.ShippingDetailsLink.TabIndex = 298
        Me.ShippingDetailsLink.TabStop = True
        Me.ShippingDetailsLink.Text = "Shipping Details"
        Me.ToolTipHelp.SetToolTip(Me.ShippingDetailsLink, "E.g. : Vehicle No., Tracking ID")
        Me.ShippingDetailsLink.Visible = False
        '
        'DeliveryDetailsLink
        '
        Me.DeliveryDetailsLink.AutoSize = True
        Me.DeliveryDetailsLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryDetailsLink.Location = New System.Drawing.Point(274, 534)
        Me.DeliveryDetailsLink.Name = "LinkDeliveryDetails"
        Me.DeliveryDetailsLink.Size = New System.Drawing.Size(87, 15)
        Me.DeliveryDetailsLink.TabIndex = 299
        Me.DeliveryDetailsLink.TabStop = True
        Me.DeliveryDetailsLink.Text = "Delivery Details"
        Me.ToolTipHelp.SetToolTip(Me.DeliveryDetailsLink, "E.g. : Delivery Persona Name, Mobile Number")
        Me.DeliveryDetailsLink.Visible = False
        '
        'CancelReasonLink
        '
        Me.CancelReasonLink.AutoSize = True
        Me.CancelReasonLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelReasonLink.Location = New System.Drawing.Point(377, 534)
        Me.CancelReasonLink.Name = "LinkCancelReason"
        Me.CancelReasonLink.Size = New System.Drawing.Size(84, 15)
        Me.CancelReasonLink.TabIndex = 301
        Me.CancelReasonLink.TabStop = True
        Me.CancelReasonLink.Text = "Cancel Reason"
        Me.ToolTipHelp.SetToolTip(Me.CancelReasonLink, "Reason why order has been cancelled")
        Me.CancelReasonLink.Visible = False
        '
        'CancelOrderLink
        '
        Me.CancelOrderLink.AutoSize = True
        Me.CancelOrderLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelOrderLink.LinkColor = System.Drawing.Color.Red
        Me.CancelOrderLink.Location = New System.Drawing.Point(814, 534)
        Me.CancelOrderLink.Name = "LinkCancel"
        Me.CancelOrderLink.Size = New System.Drawing.Size(76, 15)
        Me.CancelOrderLink.TabIndex = 303
        Me.CancelOrderLink.TabStop = True
        Me.CancelOrderLink.Text = "Cancel Order"
        '
        'CopyOrderButton
        '
        Me.CopyOrderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CopyOrderButton.Image = ImageResources.IconCopyBlue30
        Me.CopyOrderButton.Location = New System.Drawing.Point(14, 524)
        Me.CopyOrderButton.Name = "ImageCopy"
        Me.CopyOrderButton.Size = New System.Drawing.Size(30, 30)
        Me.CopyOrderButton.TabIndex = 316
        Me.CopyOrderButton.TabStop = False
        Me.ToolTipHelp.SetToolTip(Me.CopyOrderButton, "Copy order details")
        '
        'PrintOrderButton
        '
        Me.PrintOrderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintOrderButton.Image = ImageResources.IconStorePrintBlue30
        Me.PrintOrderButton.Location = New System.Drawing.Point(60, 524)
        Me.PrintOrderButton.Name = "ImagePrintOrder"
        Me.PrintOrderButton.Size = New System.Drawing.Size(30, 30)
        Me.PrintOrderButton.TabIndex = 308
        Me.PrintOrderButton.TabStop = False
        Me.ToolTipHelp.SetToolTip(Me.PrintOrderButton, "Print Order")
        '
        'ResetStatusButton
        '
        Me.ResetStatusButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetStatusButton.Image = ImageResources.IconStoreBlueReset30
        Me.ResetStatusButton.Location = New System.Drawing.Point(503, 526)
        Me.ResetStatusButton.Name = "ImageResetOrderStatus"
        Me.ResetStatusButton.Size = New System.Drawing.Size(30, 30)
        Me.ResetStatusButton.TabIndex = 307
        Me.ResetStatusButton.TabStop = False
        Me.ToolTipHelp.SetToolTip(Me.ResetStatusButton, "Reset Order")
        Me.ResetStatusButton.Visible = False
        '
        'ExistingClientLabel
        '
        Me.ExistingClientLabel.AutoSize = True
        Me.ExistingClientLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExistingClientLabel.ForeColor = System.Drawing.Color.Green
        Me.ExistingClientLabel.Location = New System.Drawing.Point(77, 62)
        Me.ExistingClientLabel.Name = "lblexistingclient"
        Me.ExistingClientLabel.Size = New System.Drawing.Size(101, 13)
        Me.ExistingClientLabel.TabIndex = 309
        Me.ExistingClientLabel.Text = "Existing Customer"
        Me.ExistingClientLabel.Visible = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.Red
        Me.BalanceLabel.Location = New System.Drawing.Point(184, 62)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(169, 15)
        Me.BalanceLabel.TabIndex = 310
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BalanceLabel.Visible = False
        '
        'PaymentTypeLabel
        '
        Me.PaymentTypeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PaymentTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentTypeLabel.ForeColor = System.Drawing.Color.Red
        Me.PaymentTypeLabel.Location = New System.Drawing.Point(764, 489)
        Me.PaymentTypeLabel.Name = "lblpaymenttype"
        Me.PaymentTypeLabel.Size = New System.Drawing.Size(279, 34)
        Me.PaymentTypeLabel.TabIndex = 311
        Me.PaymentTypeLabel.Text = "Cash on Delivery"
        Me.PaymentTypeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DiscountValue
        '
        Me.DiscountValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountValue.Location = New System.Drawing.Point(899, 396)
        Me.DiscountValue.Name = "lbldiscountcharges"
        Me.DiscountValue.Size = New System.Drawing.Size(145, 17)
        Me.DiscountValue.TabIndex = 313
        Me.DiscountValue.Text = "----"
        Me.DiscountValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DiscountCaption
        '
        Me.DiscountCaption.AutoSize = True
        Me.DiscountCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountCaption.ForeColor = System.Drawing.Color.Gray
        Me.DiscountCaption.Location = New System.Drawing.Point(798, 398)
        Me.DiscountCaption.Name = "Label12"
        Me.DiscountCaption.Size = New System.Drawing.Size(54, 15)
        Me.DiscountCaption.TabIndex = 312
        Me.DiscountCaption.Text = "Discount"
        '
        'SubTotalValue
        '
        Me.SubTotalValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubTotalValue.Location = New System.Drawing.Point(899, 366)
        Me.SubTotalValue.Name = "lblsubtotal"
        Me.SubTotalValue.Size = New System.Drawing.Size(145, 17)
        Me.SubTotalValue.TabIndex = 315
        Me.SubTotalValue.Text = "----"
        Me.SubTotalValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SubTotalCaption
        '
        Me.SubTotalCaption.AutoSize = True
        Me.SubTotalCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubTotalCaption.ForeColor = System.Drawing.Color.Gray
        Me.SubTotalCaption.Location = New System.Drawing.Point(798, 368)
        Me.SubTotalCaption.Name = "Label15"
        Me.SubTotalCaption.Size = New System.Drawing.Size(55, 15)
        Me.SubTotalCaption.TabIndex = 314
        Me.SubTotalCaption.Text = "Sub Total"
        '
        'StatusButton
        '
        Me.StatusButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.StatusButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusButton.FlatAppearance.BorderSize = 0
        Me.StatusButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StatusButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StatusButton.ForeColor = System.Drawing.Color.White
        Me.StatusButton.Image = ImageResources.IconExit24
        Me.StatusButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusButton.Location = New System.Drawing.Point(913, 526)
        Me.StatusButton.Name = "btnstatus"
        Me.StatusButton.Size = New System.Drawing.Size(143, 30)
        Me.StatusButton.TabIndex = 305
        Me.StatusButton.Text = "Accept Order"
        Me.StatusButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StatusButton.UseVisualStyleBackColor = False
        '
        'OrderDetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1056, 561)
        Me.Controls.Add(Me.CopyOrderButton)
        Me.Controls.Add(Me.SubTotalValue)
        Me.Controls.Add(Me.SubTotalCaption)
        Me.Controls.Add(Me.DiscountValue)
        Me.Controls.Add(Me.DiscountCaption)
        Me.Controls.Add(Me.PaymentTypeLabel)
        Me.Controls.Add(Me.BalanceLabel)
        Me.Controls.Add(Me.ExistingClientLabel)
        Me.Controls.Add(Me.PrintOrderButton)
        Me.Controls.Add(Me.ResetStatusButton)
        Me.Controls.Add(Me.StatusButton)
        Me.Controls.Add(Me.CancelOrderLink)
        Me.Controls.Add(Me.CancelReasonLink)
        Me.Controls.Add(Me.DeliveryDetailsLink)
        Me.Controls.Add(Me.ShippingDetailsLink)
        Me.Controls.Add(Me.CouponValue)
        Me.Controls.Add(Me.CouponCaption)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.NotesValue)
        Me.Controls.Add(Me.TotalAmountValue)
        Me.Controls.Add(Me.DeliveryChargesValue)
        Me.Controls.Add(Me.DeliveryTypeValue)
        Me.Controls.Add(Me.ItemsGrid)
        Me.Controls.Add(Me.AddressValue)
        Me.Controls.Add(Me.EmailIdValue)
        Me.Controls.Add(Me.ContactNoValue)
        Me.Controls.Add(Me.ClientNameValue)
        Me.Controls.Add(Me.OrderIdValue)
        Me.Controls.Add(Me.OrderDateValue)
        Me.Controls.Add(Me.NotesCaption)
        Me.Controls.Add(Me.DeliveryChargesCaption)
        Me.Controls.Add(Me.DeliveryTypeCaption)
        Me.Controls.Add(Me.TotalAmountCaption)
        Me.Controls.Add(Me.AddressCaption)
        Me.Controls.Add(Me.EmailIdCaption)
        Me.Controls.Add(Me.ContactNoCaption)
        Me.Controls.Add(Me.CustomerCaption)
        Me.Controls.Add(Me.OrderIdCaption)
        Me.Controls.Add(Me.OrderDateCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmorderdetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Details"
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopyOrderButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintOrderButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResetStatusButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OrderDateCaption As System.Windows.Forms.Label
    Friend WithEvents OrderIdCaption As System.Windows.Forms.Label
    Friend WithEvents CustomerCaption As System.Windows.Forms.Label
    Friend WithEvents ContactNoCaption As System.Windows.Forms.Label
    Friend WithEvents EmailIdCaption As System.Windows.Forms.Label
    Friend WithEvents AddressCaption As System.Windows.Forms.Label
    Friend WithEvents TotalAmountCaption As System.Windows.Forms.Label
    Friend WithEvents DeliveryTypeCaption As System.Windows.Forms.Label
    Friend WithEvents DeliveryChargesCaption As System.Windows.Forms.Label
    Friend WithEvents NotesCaption As System.Windows.Forms.Label
    Friend WithEvents OrderDateValue As System.Windows.Forms.Label
    Friend WithEvents OrderIdValue As System.Windows.Forms.Label
    Friend WithEvents ClientNameValue As System.Windows.Forms.Label
    Friend WithEvents ContactNoValue As System.Windows.Forms.Label
    Friend WithEvents EmailIdValue As System.Windows.Forms.Label
    Friend WithEvents AddressValue As System.Windows.Forms.Label
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DeliveryTypeValue As System.Windows.Forms.Label
    Friend WithEvents DeliveryChargesValue As System.Windows.Forms.Label
    Friend WithEvents TotalAmountValue As System.Windows.Forms.Label
    Friend WithEvents NotesValue As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents CouponValue As System.Windows.Forms.Label
    Friend WithEvents CouponCaption As System.Windows.Forms.Label
    Friend WithEvents ShippingDetailsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeliveryDetailsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CancelReasonLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CancelOrderLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusButton As System.Windows.Forms.Button
    Friend WithEvents PrintOrderButton As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExistingClientLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountValue As System.Windows.Forms.Label
    Friend WithEvents DiscountCaption As System.Windows.Forms.Label
    Friend WithEvents SubTotalValue As System.Windows.Forms.Label
    Friend WithEvents SubTotalCaption As System.Windows.Forms.Label
    Friend WithEvents CopyOrderButton As PictureBox
    Friend WithEvents ResetStatusButton As PictureBox
End Class
