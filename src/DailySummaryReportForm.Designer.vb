<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DailySummaryReportForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DailySummaryReportForm))
        Me.ReceivedPanel = New System.Windows.Forms.Panel()
        Me.ReceivedTitleLabel = New System.Windows.Forms.Label()
        Me.ReceivedValueLabel = New System.Windows.Forms.Label()
        Me.NetSalesPanel = New System.Windows.Forms.Panel()
        Me.NetSalesTitleLabel = New System.Windows.Forms.Label()
        Me.NetSalesValueLabel = New System.Windows.Forms.Label()
        Me.ExpensesPanel = New System.Windows.Forms.Panel()
        Me.ExpensesTitleLabel = New System.Windows.Forms.Label()
        Me.PurchasesPanel = New System.Windows.Forms.Panel()
        Me.PurchasesTitleLabel = New System.Windows.Forms.Label()
        Me.UnpaidInvoicesPanel = New System.Windows.Forms.Panel()
        Me.UnpaidInvoicesTitleLabel = New System.Windows.Forms.Label()
        Me.InvoicesPanel = New System.Windows.Forms.Panel()
        Me.InvoicesTitleLabel = New System.Windows.Forms.Label()
        Me.SaleReturnsPanel = New System.Windows.Forms.Panel()
        Me.SaleReturnsTitleLabel = New System.Windows.Forms.Label()
        Me.SaleReturnCountPanel = New System.Windows.Forms.Panel()
        Me.SaleReturnCountTitleLabel = New System.Windows.Forms.Label()
        Me.PurchasesValueLabel = New System.Windows.Forms.Label()
        Me.UnpaidInvoicesValueLabel = New System.Windows.Forms.Label()
        Me.SaleReturnValueLabel = New System.Windows.Forms.Label()
        Me.ExpensesValueLabel = New System.Windows.Forms.Label()
        Me.InvoicesValueLabel = New System.Windows.Forms.Label()
        Me.SaleReturnCountValueLabel = New System.Windows.Forms.Label()
        Me.HourlyCountHeaderPanel = New System.Windows.Forms.Panel()
        Me.HourlyCountHeaderLabel = New System.Windows.Forms.Label()
        Me.HourlyCountChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.HourlyValueHeaderPanel = New System.Windows.Forms.Panel()
        Me.HourlyValueHeaderLabel = New System.Windows.Forms.Label()
        Me.HourlyValueChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.FooterLinePanel = New System.Windows.Forms.Panel()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.FooterLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SearchButtonPanel = New System.Windows.Forms.Panel()
        Me.SearchButton = New System.Windows.Forms.PictureBox()
        Me.DatePickerPanel = New System.Windows.Forms.Panel()
        Me.ReportDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.TopItemsHeaderPanel = New System.Windows.Forms.Panel()
        Me.TopItemsHeaderLabel = New System.Windows.Forms.Label()
        Me.TopClientsHeaderPanel = New System.Windows.Forms.Panel()
        Me.TopClientsHeaderLabel = New System.Windows.Forms.Label()
        Me.TopItemsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TopClientsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ReportWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoItemsLabel = New System.Windows.Forms.Label()
        Me.NoClientsLabel = New System.Windows.Forms.Label()
        Me.ReceivedPanel.SuspendLayout()
        Me.NetSalesPanel.SuspendLayout()
        Me.ExpensesPanel.SuspendLayout()
        Me.PurchasesPanel.SuspendLayout()
        Me.UnpaidInvoicesPanel.SuspendLayout()
        Me.InvoicesPanel.SuspendLayout()
        Me.SaleReturnsPanel.SuspendLayout()
        Me.SaleReturnCountPanel.SuspendLayout()
        Me.HourlyCountHeaderPanel.SuspendLayout()
        CType(Me.HourlyCountChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HourlyValueHeaderPanel.SuspendLayout()
        CType(Me.HourlyValueChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPanel.SuspendLayout()
        Me.FooterLayoutPanel.SuspendLayout()
        Me.SearchButtonPanel.SuspendLayout()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatePickerPanel.SuspendLayout()
        Me.TopItemsHeaderPanel.SuspendLayout()
        Me.TopClientsHeaderPanel.SuspendLayout()
        CType(Me.TopItemsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopClientsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReceivedPanel
        '
        Me.ReceivedPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.ReceivedPanel.Controls.Add(Me.ReceivedTitleLabel)
        Me.ReceivedPanel.Controls.Add(Me.ReceivedValueLabel)
        Me.ReceivedPanel.Location = New System.Drawing.Point(9, 9)
        Me.ReceivedPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ReceivedPanel.Name = "Panel1"
        Me.ReceivedPanel.Size = New System.Drawing.Size(239, 123)
        Me.ReceivedPanel.TabIndex = 2
        '
        'ReceivedTitleLabel
        '
        Me.ReceivedTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceivedTitleLabel.ForeColor = System.Drawing.Color.White
        Me.ReceivedTitleLabel.Location = New System.Drawing.Point(0, 89)
        Me.ReceivedTitleLabel.Name = "Label17"
        Me.ReceivedTitleLabel.Size = New System.Drawing.Size(239, 21)
        Me.ReceivedTitleLabel.TabIndex = 20
        Me.ReceivedTitleLabel.Text = "Amount Received"
        Me.ReceivedTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReceivedValueLabel
        '
        Me.ReceivedValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.ReceivedValueLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ReceivedValueLabel.Location = New System.Drawing.Point(3, 15)
        Me.ReceivedValueLabel.Name = "lbltotalamtreceived"
        Me.ReceivedValueLabel.Size = New System.Drawing.Size(233, 94)
        Me.ReceivedValueLabel.TabIndex = 17
        Me.ReceivedValueLabel.Text = "---"
        Me.ReceivedValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetSalesPanel
        '
        Me.NetSalesPanel.BackColor = System.Drawing.Color.Navy
        Me.NetSalesPanel.Controls.Add(Me.NetSalesTitleLabel)
        Me.NetSalesPanel.Controls.Add(Me.NetSalesValueLabel)
        Me.NetSalesPanel.Location = New System.Drawing.Point(9, 131)
        Me.NetSalesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.NetSalesPanel.Name = "Panel2"
        Me.NetSalesPanel.Size = New System.Drawing.Size(239, 123)
        Me.NetSalesPanel.TabIndex = 3
        '
        'NetSalesTitleLabel
        '
        Me.NetSalesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetSalesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.NetSalesTitleLabel.Location = New System.Drawing.Point(0, 87)
        Me.NetSalesTitleLabel.Name = "Label16"
        Me.NetSalesTitleLabel.Size = New System.Drawing.Size(239, 21)
        Me.NetSalesTitleLabel.TabIndex = 19
        Me.NetSalesTitleLabel.Text = "Total Net Sales"
        Me.NetSalesTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetSalesValueLabel
        '
        Me.NetSalesValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.NetSalesValueLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.NetSalesValueLabel.Location = New System.Drawing.Point(3, 14)
        Me.NetSalesValueLabel.Name = "lblnetsales"
        Me.NetSalesValueLabel.Size = New System.Drawing.Size(233, 94)
        Me.NetSalesValueLabel.TabIndex = 18
        Me.NetSalesValueLabel.Text = "---"
        Me.NetSalesValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExpensesPanel
        '
        Me.ExpensesPanel.BackColor = System.Drawing.Color.Gray
        Me.ExpensesPanel.Controls.Add(Me.ExpensesTitleLabel)
        Me.ExpensesPanel.Location = New System.Drawing.Point(272, 9)
        Me.ExpensesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ExpensesPanel.Name = "Panel3"
        Me.ExpensesPanel.Size = New System.Drawing.Size(239, 29)
        Me.ExpensesPanel.TabIndex = 4
        '
        'ExpensesTitleLabel
        '
        Me.ExpensesTitleLabel.AutoSize = True
        Me.ExpensesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpensesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.ExpensesTitleLabel.Location = New System.Drawing.Point(5, 3)
        Me.ExpensesTitleLabel.Name = "Label1"
        Me.ExpensesTitleLabel.Size = New System.Drawing.Size(109, 21)
        Me.ExpensesTitleLabel.TabIndex = 6
        Me.ExpensesTitleLabel.Text = "Total Expenses"
        '
        'PurchasesPanel
        '
        Me.PurchasesPanel.BackColor = System.Drawing.Color.Gray
        Me.PurchasesPanel.Controls.Add(Me.PurchasesTitleLabel)
        Me.PurchasesPanel.Location = New System.Drawing.Point(272, 131)
        Me.PurchasesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.PurchasesPanel.Name = "Panel4"
        Me.PurchasesPanel.Size = New System.Drawing.Size(239, 29)
        Me.PurchasesPanel.TabIndex = 5
        '
        'PurchasesTitleLabel
        '
        Me.PurchasesTitleLabel.AutoSize = True
        Me.PurchasesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchasesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.PurchasesTitleLabel.Location = New System.Drawing.Point(5, 2)
        Me.PurchasesTitleLabel.Name = "Label2"
        Me.PurchasesTitleLabel.Size = New System.Drawing.Size(116, 21)
        Me.PurchasesTitleLabel.TabIndex = 7
        Me.PurchasesTitleLabel.Text = "Total Purchases"
        '
        'UnpaidInvoicesPanel
        '
        Me.UnpaidInvoicesPanel.BackColor = System.Drawing.Color.Gray
        Me.UnpaidInvoicesPanel.Controls.Add(Me.UnpaidInvoicesTitleLabel)
        Me.UnpaidInvoicesPanel.Location = New System.Drawing.Point(537, 131)
        Me.UnpaidInvoicesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.UnpaidInvoicesPanel.Name = "Panel5"
        Me.UnpaidInvoicesPanel.Size = New System.Drawing.Size(239, 29)
        Me.UnpaidInvoicesPanel.TabIndex = 8
        '
        'UnpaidInvoicesTitleLabel
        '
        Me.UnpaidInvoicesTitleLabel.AutoSize = True
        Me.UnpaidInvoicesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnpaidInvoicesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.UnpaidInvoicesTitleLabel.Location = New System.Drawing.Point(5, 3)
        Me.UnpaidInvoicesTitleLabel.Name = "Label3"
        Me.UnpaidInvoicesTitleLabel.Size = New System.Drawing.Size(200, 21)
        Me.UnpaidInvoicesTitleLabel.TabIndex = 7
        Me.UnpaidInvoicesTitleLabel.Text = "Number of Unpaid Invoices"
        '
        'InvoicesPanel
        '
        Me.InvoicesPanel.BackColor = System.Drawing.Color.Gray
        Me.InvoicesPanel.Controls.Add(Me.InvoicesTitleLabel)
        Me.InvoicesPanel.Location = New System.Drawing.Point(537, 9)
        Me.InvoicesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.InvoicesPanel.Name = "Panel6"
        Me.InvoicesPanel.Size = New System.Drawing.Size(239, 29)
        Me.InvoicesPanel.TabIndex = 7
        '
        'InvoicesTitleLabel
        '
        Me.InvoicesTitleLabel.AutoSize = True
        Me.InvoicesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoicesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.InvoicesTitleLabel.Location = New System.Drawing.Point(5, 2)
        Me.InvoicesTitleLabel.Name = "Label4"
        Me.InvoicesTitleLabel.Size = New System.Drawing.Size(146, 21)
        Me.InvoicesTitleLabel.TabIndex = 6
        Me.InvoicesTitleLabel.Text = "Number of Invoices"
        '
        'SaleReturnsPanel
        '
        Me.SaleReturnsPanel.BackColor = System.Drawing.Color.Gray
        Me.SaleReturnsPanel.Controls.Add(Me.SaleReturnsTitleLabel)
        Me.SaleReturnsPanel.Location = New System.Drawing.Point(801, 131)
        Me.SaleReturnsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SaleReturnsPanel.Name = "Panel7"
        Me.SaleReturnsPanel.Size = New System.Drawing.Size(239, 29)
        Me.SaleReturnsPanel.TabIndex = 10
        '
        'SaleReturnsTitleLabel
        '
        Me.SaleReturnsTitleLabel.AutoSize = True
        Me.SaleReturnsTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaleReturnsTitleLabel.ForeColor = System.Drawing.Color.White
        Me.SaleReturnsTitleLabel.Location = New System.Drawing.Point(5, 2)
        Me.SaleReturnsTitleLabel.Name = "Label5"
        Me.SaleReturnsTitleLabel.Size = New System.Drawing.Size(133, 21)
        Me.SaleReturnsTitleLabel.TabIndex = 7
        Me.SaleReturnsTitleLabel.Text = "Total Sale Returns"
        '
        'SaleReturnCountPanel
        '
        Me.SaleReturnCountPanel.BackColor = System.Drawing.Color.Gray
        Me.SaleReturnCountPanel.Controls.Add(Me.SaleReturnCountTitleLabel)
        Me.SaleReturnCountPanel.Location = New System.Drawing.Point(801, 9)
        Me.SaleReturnCountPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SaleReturnCountPanel.Name = "Panel8"
        Me.SaleReturnCountPanel.Size = New System.Drawing.Size(239, 29)
        Me.SaleReturnCountPanel.TabIndex = 9
        '
        'SaleReturnCountTitleLabel
        '
        Me.SaleReturnCountTitleLabel.AutoSize = True
        Me.SaleReturnCountTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaleReturnCountTitleLabel.ForeColor = System.Drawing.Color.White
        Me.SaleReturnCountTitleLabel.Location = New System.Drawing.Point(5, 2)
        Me.SaleReturnCountTitleLabel.Name = "Label6"
        Me.SaleReturnCountTitleLabel.Size = New System.Drawing.Size(143, 21)
        Me.SaleReturnCountTitleLabel.TabIndex = 6
        Me.SaleReturnCountTitleLabel.Text = "No. of Sale Returns"
        '
        'PurchasesValueLabel
        '
        Me.PurchasesValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.PurchasesValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.PurchasesValueLabel.Location = New System.Drawing.Point(272, 160)
        Me.PurchasesValueLabel.Name = "lbltotalpurchases"
        Me.PurchasesValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.PurchasesValueLabel.TabIndex = 11
        Me.PurchasesValueLabel.Text = "---"
        Me.PurchasesValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnpaidInvoicesValueLabel
        '
        Me.UnpaidInvoicesValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.UnpaidInvoicesValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.UnpaidInvoicesValueLabel.Location = New System.Drawing.Point(537, 160)
        Me.UnpaidInvoicesValueLabel.Name = "lblunpaidinvoicecount"
        Me.UnpaidInvoicesValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.UnpaidInvoicesValueLabel.TabIndex = 12
        Me.UnpaidInvoicesValueLabel.Text = "---"
        Me.UnpaidInvoicesValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaleReturnValueLabel
        '
        Me.SaleReturnValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.SaleReturnValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.SaleReturnValueLabel.Location = New System.Drawing.Point(801, 160)
        Me.SaleReturnValueLabel.Name = "lblsalereturn"
        Me.SaleReturnValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.SaleReturnValueLabel.TabIndex = 13
        Me.SaleReturnValueLabel.Text = "---"
        Me.SaleReturnValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExpensesValueLabel
        '
        Me.ExpensesValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.ExpensesValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ExpensesValueLabel.Location = New System.Drawing.Point(272, 38)
        Me.ExpensesValueLabel.Name = "lbltotalexpenses"
        Me.ExpensesValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.ExpensesValueLabel.TabIndex = 14
        Me.ExpensesValueLabel.Text = "---"
        Me.ExpensesValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InvoicesValueLabel
        '
        Me.InvoicesValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.InvoicesValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.InvoicesValueLabel.Location = New System.Drawing.Point(537, 38)
        Me.InvoicesValueLabel.Name = "lblinvoicecount"
        Me.InvoicesValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.InvoicesValueLabel.TabIndex = 15
        Me.InvoicesValueLabel.Text = "---"
        Me.InvoicesValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaleReturnCountValueLabel
        '
        Me.SaleReturnCountValueLabel.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.SaleReturnCountValueLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.SaleReturnCountValueLabel.Location = New System.Drawing.Point(801, 37)
        Me.SaleReturnCountValueLabel.Name = "lblsalereturncount"
        Me.SaleReturnCountValueLabel.Size = New System.Drawing.Size(239, 94)
        Me.SaleReturnCountValueLabel.TabIndex = 16
        Me.SaleReturnCountValueLabel.Text = "---"
        Me.SaleReturnCountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HourlyCountHeaderPanel
        '
        Me.HourlyCountHeaderPanel.BackColor = System.Drawing.Color.Gray
        Me.HourlyCountHeaderPanel.Controls.Add(Me.HourlyCountHeaderLabel)
        Me.HourlyCountHeaderPanel.Location = New System.Drawing.Point(9, 264)
        Me.HourlyCountHeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HourlyCountHeaderPanel.Name = "Panel9"
        Me.HourlyCountHeaderPanel.Size = New System.Drawing.Size(239, 29)
        Me.HourlyCountHeaderPanel.TabIndex = 9
        '
        'HourlyCountHeaderLabel
        '
        Me.HourlyCountHeaderLabel.AutoSize = True
        Me.HourlyCountHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourlyCountHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.HourlyCountHeaderLabel.Location = New System.Drawing.Point(5, 3)
        Me.HourlyCountHeaderLabel.Name = "Label7"
        Me.HourlyCountHeaderLabel.Size = New System.Drawing.Size(223, 21)
        Me.HourlyCountHeaderLabel.TabIndex = 7
        Me.HourlyCountHeaderLabel.Text = "Hourly Invoice Count Pattern"
        '
        'HourlyCountChart
        '
        Me.HourlyCountChart.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.HourlyCountChart.ChartAreas.Add(ChartArea1)
        Me.HourlyCountChart.Location = New System.Drawing.Point(9, 296)
        Me.HourlyCountChart.Name = "ChartHourlyCount"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.Green
        Series1.MarkerSize = 8
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Sale"
        Me.HourlyCountChart.Series.Add(Series1)
        Me.HourlyCountChart.Size = New System.Drawing.Size(239, 134)
        Me.HourlyCountChart.TabIndex = 17
        Me.HourlyCountChart.TabStop = False
        Me.HourlyCountChart.Text = "Chart1"
        '
        'HourlyValueHeaderPanel
        '
        Me.HourlyValueHeaderPanel.BackColor = System.Drawing.Color.Gray
        Me.HourlyValueHeaderPanel.Controls.Add(Me.HourlyValueHeaderLabel)
        Me.HourlyValueHeaderPanel.Location = New System.Drawing.Point(9, 446)
        Me.HourlyValueHeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HourlyValueHeaderPanel.Name = "Panel10"
        Me.HourlyValueHeaderPanel.Size = New System.Drawing.Size(239, 29)
        Me.HourlyValueHeaderPanel.TabIndex = 10
        '
        'HourlyValueHeaderLabel
        '
        Me.HourlyValueHeaderLabel.AutoSize = True
        Me.HourlyValueHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourlyValueHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.HourlyValueHeaderLabel.Location = New System.Drawing.Point(5, 3)
        Me.HourlyValueHeaderLabel.Name = "Label10"
        Me.HourlyValueHeaderLabel.Size = New System.Drawing.Size(209, 21)
        Me.HourlyValueHeaderLabel.TabIndex = 7
        Me.HourlyValueHeaderLabel.Text = "Hourly Invoice Amount Pattern"
        '
        'HourlyValueChart
        '
        Me.HourlyValueChart.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.Name = "ChartArea1"
        Me.HourlyValueChart.ChartAreas.Add(ChartArea2)
        Me.HourlyValueChart.Location = New System.Drawing.Point(9, 478)
        Me.HourlyValueChart.Name = "ChartHourlyValue"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Color = System.Drawing.Color.Green
        Series2.MarkerSize = 8
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Sale"
        Me.HourlyValueChart.Series.Add(Series2)
        Me.HourlyValueChart.Size = New System.Drawing.Size(239, 134)
        Me.HourlyValueChart.TabIndex = 18
        Me.HourlyValueChart.Text = "Chart2"
        '
        'FooterLinePanel
        '
        Me.FooterLinePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterLinePanel.Location = New System.Drawing.Point(-10, 634)
        Me.FooterLinePanel.Name = "Panel11"
        Me.FooterLinePanel.Size = New System.Drawing.Size(1067, 5)
        Me.FooterLinePanel.TabIndex = 251
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.FooterLayoutPanel)
        Me.FooterPanel.Location = New System.Drawing.Point(784, 603)
        Me.FooterPanel.Name = "Panel12"
        Me.FooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterPanel.TabIndex = 252
        '
        'FooterLayoutPanel
        '
        Me.FooterLayoutPanel.ColumnCount = 2
        Me.FooterLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.FooterLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.FooterLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.FooterLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.FooterLayoutPanel.Controls.Add(Me.SearchButtonPanel, 1, 0)
        Me.FooterLayoutPanel.Controls.Add(Me.DatePickerPanel, 0, 0)
        Me.FooterLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FooterLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.FooterLayoutPanel.Name = "TableLayoutPanel1"
        Me.FooterLayoutPanel.RowCount = 1
        Me.FooterLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FooterLayoutPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterLayoutPanel.TabIndex = 0
        '
        'SearchButtonPanel
        '
        Me.SearchButtonPanel.Controls.Add(Me.SearchButton)
        Me.SearchButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchButtonPanel.Location = New System.Drawing.Point(204, 3)
        Me.SearchButtonPanel.Name = "Panel13"
        Me.SearchButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.SearchButtonPanel.TabIndex = 3
        '
        'SearchButton
        '
        Me.SearchButton.BackgroundImage = ImageResources.IconSearch24
        Me.SearchButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchButton.Location = New System.Drawing.Point(0, 0)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(61, 25)
        Me.SearchButton.TabIndex = 194
        Me.SearchButton.TabStop = False
        '
        'DatePickerPanel
        '
        Me.DatePickerPanel.Controls.Add(Me.ReportDatePicker)
        Me.DatePickerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatePickerPanel.Location = New System.Drawing.Point(3, 3)
        Me.DatePickerPanel.Name = "Panel14"
        Me.DatePickerPanel.Size = New System.Drawing.Size(195, 25)
        Me.DatePickerPanel.TabIndex = 4
        '
        'ReportDatePicker
        '
        Me.ReportDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ReportDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ReportDatePicker.Location = New System.Drawing.Point(24, 1)
        Me.ReportDatePicker.Name = "dtpdate"
        Me.ReportDatePicker.Size = New System.Drawing.Size(159, 25)
        Me.ReportDatePicker.TabIndex = 0
        '
        'TopItemsHeaderPanel
        '
        Me.TopItemsHeaderPanel.BackColor = System.Drawing.Color.Gray
        Me.TopItemsHeaderPanel.Controls.Add(Me.TopItemsHeaderLabel)
        Me.TopItemsHeaderPanel.Location = New System.Drawing.Point(272, 264)
        Me.TopItemsHeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TopItemsHeaderPanel.Name = "Panel15"
        Me.TopItemsHeaderPanel.Size = New System.Drawing.Size(372, 29)
        Me.TopItemsHeaderPanel.TabIndex = 8
        '
        'TopItemsHeaderLabel
        '
        Me.TopItemsHeaderLabel.AutoSize = True
        Me.TopItemsHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopItemsHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.TopItemsHeaderLabel.Location = New System.Drawing.Point(5, 2)
        Me.TopItemsHeaderLabel.Name = "Label13"
        Me.TopItemsHeaderLabel.Size = New System.Drawing.Size(251, 21)
        Me.TopItemsHeaderLabel.TabIndex = 7
        Me.TopItemsHeaderLabel.Text = "Top 10 Items Sold (by net quantity)"
        '
        'TopClientsHeaderPanel
        '
        Me.TopClientsHeaderPanel.BackColor = System.Drawing.Color.Gray
        Me.TopClientsHeaderPanel.Controls.Add(Me.TopClientsHeaderLabel)
        Me.TopClientsHeaderPanel.Location = New System.Drawing.Point(668, 264)
        Me.TopClientsHeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TopClientsHeaderPanel.Name = "Panel16"
        Me.TopClientsHeaderPanel.Size = New System.Drawing.Size(372, 29)
        Me.TopClientsHeaderPanel.TabIndex = 9
        '
        'TopClientsHeaderLabel
        '
        Me.TopClientsHeaderLabel.AutoSize = True
        Me.TopClientsHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopClientsHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.TopClientsHeaderLabel.Location = New System.Drawing.Point(5, 2)
        Me.TopClientsHeaderLabel.Name = "Label15"
        Me.TopClientsHeaderLabel.Size = New System.Drawing.Size(224, 21)
        Me.TopClientsHeaderLabel.TabIndex = 7
        Me.TopClientsHeaderLabel.Text = "Top 10 Customers (by amount)"
        '
        'TopItemsChart
        '
        Me.TopItemsChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TopItemsChart.BorderlineWidth = 0
        ChartArea3.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea3.Name = "ChartArea1"
        Me.TopItemsChart.ChartAreas.Add(ChartArea3)
        Me.TopItemsChart.Location = New System.Drawing.Point(260, 281)
        Me.TopItemsChart.Name = "ChartItems"
        Series3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series3.Name = "Series1"
        Me.TopItemsChart.Series.Add(Series3)
        Me.TopItemsChart.Size = New System.Drawing.Size(396, 309)
        Me.TopItemsChart.TabIndex = 253
        Me.TopItemsChart.Text = "Chart3"
        '
        'TopClientsChart
        '
        Me.TopClientsChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TopClientsChart.BorderlineWidth = 0
        ChartArea4.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea4.Name = "ChartArea1"
        Me.TopClientsChart.ChartAreas.Add(ChartArea4)
        Me.TopClientsChart.Location = New System.Drawing.Point(658, 281)
        Me.TopClientsChart.Name = "ChartClients"
        Series4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series4.Name = "Series1"
        Me.TopClientsChart.Series.Add(Series4)
        Me.TopClientsChart.Size = New System.Drawing.Size(396, 309)
        Me.TopClientsChart.TabIndex = 254
        Me.TopClientsChart.Text = "Chart4"
        '
        'ReportWorker
        '
        Me.ReportWorker.WorkerSupportsCancellation = True
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(500, 294)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 255
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoItemsLabel
        '
        Me.NoItemsLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoItemsLabel.ForeColor = System.Drawing.Color.Silver
        Me.NoItemsLabel.Location = New System.Drawing.Point(268, 426)
        Me.NoItemsLabel.Name = "lblnoitems"
        Me.NoItemsLabel.Size = New System.Drawing.Size(376, 23)
        Me.NoItemsLabel.TabIndex = 256
        Me.NoItemsLabel.Text = "No Data Available"
        Me.NoItemsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NoItemsLabel.Visible = False
        '
        'NoClientsLabel
        '
        Me.NoClientsLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoClientsLabel.ForeColor = System.Drawing.Color.Silver
        Me.NoClientsLabel.Location = New System.Drawing.Point(664, 426)
        Me.NoClientsLabel.Name = "lblnoclients"
        Me.NoClientsLabel.Size = New System.Drawing.Size(376, 23)
        Me.NoClientsLabel.TabIndex = 257
        Me.NoClientsLabel.Text = "No Data Available"
        Me.NoClientsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NoClientsLabel.Visible = False
        '
        'DailySummaryReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1051, 639)
        Me.Controls.Add(Me.NoClientsLabel)
        Me.Controls.Add(Me.NoItemsLabel)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.TopClientsHeaderPanel)
        Me.Controls.Add(Me.TopItemsHeaderPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.FooterLinePanel)
        Me.Controls.Add(Me.HourlyValueChart)
        Me.Controls.Add(Me.HourlyValueHeaderPanel)
        Me.Controls.Add(Me.HourlyCountChart)
        Me.Controls.Add(Me.HourlyCountHeaderPanel)
        Me.Controls.Add(Me.SaleReturnCountValueLabel)
        Me.Controls.Add(Me.InvoicesValueLabel)
        Me.Controls.Add(Me.ExpensesValueLabel)
        Me.Controls.Add(Me.SaleReturnValueLabel)
        Me.Controls.Add(Me.UnpaidInvoicesValueLabel)
        Me.Controls.Add(Me.PurchasesValueLabel)
        Me.Controls.Add(Me.SaleReturnsPanel)
        Me.Controls.Add(Me.SaleReturnCountPanel)
        Me.Controls.Add(Me.UnpaidInvoicesPanel)
        Me.Controls.Add(Me.InvoicesPanel)
        Me.Controls.Add(Me.PurchasesPanel)
        Me.Controls.Add(Me.ExpensesPanel)
        Me.Controls.Add(Me.NetSalesPanel)
        Me.Controls.Add(Me.ReceivedPanel)
        Me.Controls.Add(Me.TopClientsChart)
        Me.Controls.Add(Me.TopItemsChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnewdailysummary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Daily Summary - Report"
        Me.ReceivedPanel.ResumeLayout(False)
        Me.NetSalesPanel.ResumeLayout(False)
        Me.ExpensesPanel.ResumeLayout(False)
        Me.ExpensesPanel.PerformLayout()
        Me.PurchasesPanel.ResumeLayout(False)
        Me.PurchasesPanel.PerformLayout()
        Me.UnpaidInvoicesPanel.ResumeLayout(False)
        Me.UnpaidInvoicesPanel.PerformLayout()
        Me.InvoicesPanel.ResumeLayout(False)
        Me.InvoicesPanel.PerformLayout()
        Me.SaleReturnsPanel.ResumeLayout(False)
        Me.SaleReturnsPanel.PerformLayout()
        Me.SaleReturnCountPanel.ResumeLayout(False)
        Me.SaleReturnCountPanel.PerformLayout()
        Me.HourlyCountHeaderPanel.ResumeLayout(False)
        Me.HourlyCountHeaderPanel.PerformLayout()
        CType(Me.HourlyCountChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HourlyValueHeaderPanel.ResumeLayout(False)
        Me.HourlyValueHeaderPanel.PerformLayout()
        CType(Me.HourlyValueChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterLayoutPanel.ResumeLayout(False)
        Me.SearchButtonPanel.ResumeLayout(False)
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatePickerPanel.ResumeLayout(False)
        Me.TopItemsHeaderPanel.ResumeLayout(False)
        Me.TopItemsHeaderPanel.PerformLayout()
        Me.TopClientsHeaderPanel.ResumeLayout(False)
        Me.TopClientsHeaderPanel.PerformLayout()
        CType(Me.TopItemsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopClientsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ReceivedPanel As System.Windows.Forms.Panel
    Friend WithEvents NetSalesPanel As System.Windows.Forms.Panel
    Friend WithEvents ExpensesPanel As System.Windows.Forms.Panel
    Friend WithEvents ExpensesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasesPanel As System.Windows.Forms.Panel
    Friend WithEvents PurchasesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents UnpaidInvoicesPanel As System.Windows.Forms.Panel
    Friend WithEvents UnpaidInvoicesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents InvoicesPanel As System.Windows.Forms.Panel
    Friend WithEvents InvoicesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SaleReturnsPanel As System.Windows.Forms.Panel
    Friend WithEvents SaleReturnsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SaleReturnCountPanel As System.Windows.Forms.Panel
    Friend WithEvents SaleReturnCountTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ReceivedValueLabel As System.Windows.Forms.Label
    Friend WithEvents NetSalesValueLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasesValueLabel As System.Windows.Forms.Label
    Friend WithEvents UnpaidInvoicesValueLabel As System.Windows.Forms.Label
    Friend WithEvents SaleReturnValueLabel As System.Windows.Forms.Label
    Friend WithEvents ExpensesValueLabel As System.Windows.Forms.Label
    Friend WithEvents InvoicesValueLabel As System.Windows.Forms.Label
    Friend WithEvents SaleReturnCountValueLabel As System.Windows.Forms.Label
    Friend WithEvents ReceivedTitleLabel As System.Windows.Forms.Label
    Friend WithEvents NetSalesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents HourlyCountHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents HourlyCountHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents HourlyCountChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents HourlyValueHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents HourlyValueHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents HourlyValueChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents FooterLinePanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SearchButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents DatePickerPanel As System.Windows.Forms.Panel
    Friend WithEvents ReportDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TopItemsHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TopItemsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents TopClientsHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TopClientsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents TopItemsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TopClientsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ReportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents NoItemsLabel As System.Windows.Forms.Label
    Friend WithEvents NoClientsLabel As System.Windows.Forms.Label
End Class
