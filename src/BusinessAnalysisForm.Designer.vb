<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BusinessAnalysisForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BusinessAnalysisForm))
        Me.SalesChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PurchaseChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ExpenseChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SalesSeparatorPanel = New System.Windows.Forms.Panel()
        Me.SalesTitlePanel = New System.Windows.Forms.Panel()
        Me.SalesTitleLabel = New System.Windows.Forms.Label()
        Me.InvoiceCountCaption = New System.Windows.Forms.Label()
        Me.AvgInvoicesPerDayCaption = New System.Windows.Forms.Label()
        Me.TotalInvoiceValueCaption = New System.Windows.Forms.Label()
        Me.AvgInvoiceValuePerDayCaption = New System.Windows.Forms.Label()
        Me.InvoiceCountValue = New System.Windows.Forms.Label()
        Me.AvgInvoiceCountValue = New System.Windows.Forms.Label()
        Me.InvoiceValue = New System.Windows.Forms.Label()
        Me.AvgInvoiceValue = New System.Windows.Forms.Label()
        Me.InvoiceCountChange = New System.Windows.Forms.Label()
        Me.InvoiceValueChange = New System.Windows.Forms.Label()
        Me.AvgInvoiceValueChange = New System.Windows.Forms.Label()
        Me.AvgInvoiceCountChange = New System.Windows.Forms.Label()
        Me.MainContentPanel = New System.Windows.Forms.Panel()
        Me.ExpenseNoteLabel = New System.Windows.Forms.Label()
        Me.PurchaseNoteLabel = New System.Windows.Forms.Label()
        Me.SalesNoteLabel = New System.Windows.Forms.Label()
        Me.AvgExpenseValuePerDayCaption = New System.Windows.Forms.Label()
        Me.AvgExpenseCountChange = New System.Windows.Forms.Label()
        Me.AvgExpenseValueChange = New System.Windows.Forms.Label()
        Me.ExpenseValueChange = New System.Windows.Forms.Label()
        Me.ExpenseCountCaption = New System.Windows.Forms.Label()
        Me.ExpenseCountChange = New System.Windows.Forms.Label()
        Me.AvgExpensesPerDayCaption = New System.Windows.Forms.Label()
        Me.AvgExpenseValue = New System.Windows.Forms.Label()
        Me.TotalExpenseValueCaption = New System.Windows.Forms.Label()
        Me.ExpenseValue = New System.Windows.Forms.Label()
        Me.AvgExpenseCount = New System.Windows.Forms.Label()
        Me.ExpenseCount = New System.Windows.Forms.Label()
        Me.ExpenseSeparatorPanel = New System.Windows.Forms.Panel()
        Me.ExpenseTitlePanel = New System.Windows.Forms.Panel()
        Me.ExpenseTitleLabel = New System.Windows.Forms.Label()
        Me.AvgPurchaseValuePerDayCaption = New System.Windows.Forms.Label()
        Me.AvgPurchaseCountChange = New System.Windows.Forms.Label()
        Me.AvgPurchaseValueChange = New System.Windows.Forms.Label()
        Me.PurchaseValueChange = New System.Windows.Forms.Label()
        Me.PurchaseCountCaption = New System.Windows.Forms.Label()
        Me.PurchaseCountChange = New System.Windows.Forms.Label()
        Me.AvgPurchasesPerDayCaption = New System.Windows.Forms.Label()
        Me.AvgPurchaseValue = New System.Windows.Forms.Label()
        Me.TotalPurchaseValueCaption = New System.Windows.Forms.Label()
        Me.PurchaseValue = New System.Windows.Forms.Label()
        Me.AvgPurchaseCount = New System.Windows.Forms.Label()
        Me.PurchaseCount = New System.Windows.Forms.Label()
        Me.PurchaseSeparatorPanel = New System.Windows.Forms.Panel()
        Me.PurchaseTitlePanel = New System.Windows.Forms.Panel()
        Me.PurchaseTitleLabel = New System.Windows.Forms.Label()
        Me.DataWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchaseChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SalesTitlePanel.SuspendLayout()
        Me.MainContentPanel.SuspendLayout()
        Me.ExpenseTitlePanel.SuspendLayout()
        Me.PurchaseTitlePanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartArea1
        '
        ChartArea1.Name = "ChartArea1"
        Me.SalesChart.ChartAreas.Add(ChartArea1)
        Me.SalesChart.Location = New System.Drawing.Point(-19, 3)
        Me.SalesChart.Name = "ChartSales"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.Green
        Series1.MarkerSize = 8
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Sale"
        Me.SalesChart.Series.Add(Series1)
        Me.SalesChart.Size = New System.Drawing.Size(868, 159)
        Me.SalesChart.TabIndex = 0
        Me.SalesChart.Text = "Chart1"
        '
        'ChartArea2
        '
        ChartArea2.Name = "ChartArea1"
        Me.PurchaseChart.ChartAreas.Add(ChartArea2)
        Me.PurchaseChart.Location = New System.Drawing.Point(-19, 175)
        Me.PurchaseChart.Name = "ChartPurchase"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.MarkerSize = 8
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Purchase"
        Me.PurchaseChart.Series.Add(Series2)
        Me.PurchaseChart.Size = New System.Drawing.Size(868, 160)
        Me.PurchaseChart.TabIndex = 5
        Me.PurchaseChart.Text = "Chart2"
        '
        'ChartArea3
        '
        ChartArea3.Name = "ChartArea1"
        Me.ExpenseChart.ChartAreas.Add(ChartArea3)
        Me.ExpenseChart.Location = New System.Drawing.Point(-19, 348)
        Me.ExpenseChart.Name = "ChartExpense"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Color = System.Drawing.Color.Red
        Series3.MarkerSize = 8
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Expense"
        Me.ExpenseChart.Series.Add(Series3)
        Me.ExpenseChart.Size = New System.Drawing.Size(868, 159)
        Me.ExpenseChart.TabIndex = 9
        Me.ExpenseChart.Text = "Chart4"
        '
        'Panel4
        '
        Me.SalesSeparatorPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalesSeparatorPanel.Location = New System.Drawing.Point(-1, 168)
        Me.SalesSeparatorPanel.Name = "Panel4"
        Me.SalesSeparatorPanel.Size = New System.Drawing.Size(1200, 5)
        Me.SalesSeparatorPanel.TabIndex = 223
        '
        'Panel3
        '
        Me.SalesTitlePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalesTitlePanel.Controls.Add(Me.SalesTitleLabel)
        Me.SalesTitlePanel.Location = New System.Drawing.Point(840, 146)
        Me.SalesTitlePanel.Name = "Panel3"
        Me.SalesTitlePanel.Size = New System.Drawing.Size(352, 24)
        Me.SalesTitlePanel.TabIndex = 224
        '
        'lbl1
        '
        Me.SalesTitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalesTitleLabel.ForeColor = System.Drawing.Color.White
        Me.SalesTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.SalesTitleLabel.Name = "lbl1"
        Me.SalesTitleLabel.Size = New System.Drawing.Size(346, 25)
        Me.SalesTitleLabel.TabIndex = 175
        Me.SalesTitleLabel.Text = "SALE ANALYSIS"
        Me.SalesTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.InvoiceCountCaption.AutoSize = True
        Me.InvoiceCountCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoiceCountCaption.ForeColor = System.Drawing.Color.Gray
        Me.InvoiceCountCaption.Location = New System.Drawing.Point(850, 10)
        Me.InvoiceCountCaption.Name = "Label8"
        Me.InvoiceCountCaption.Size = New System.Drawing.Size(95, 17)
        Me.InvoiceCountCaption.TabIndex = 227
        Me.InvoiceCountCaption.Text = "No. of Invoices"
        '
        'Label1
        '
        Me.AvgInvoicesPerDayCaption.AutoSize = True
        Me.AvgInvoicesPerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgInvoicesPerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgInvoicesPerDayCaption.Location = New System.Drawing.Point(1015, 10)
        Me.AvgInvoicesPerDayCaption.Name = "Label1"
        Me.AvgInvoicesPerDayCaption.Size = New System.Drawing.Size(132, 17)
        Me.AvgInvoicesPerDayCaption.TabIndex = 228
        Me.AvgInvoicesPerDayCaption.Text = "Avg. Invoices Per Day"
        '
        'Label2
        '
        Me.TotalInvoiceValueCaption.AutoSize = True
        Me.TotalInvoiceValueCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalInvoiceValueCaption.ForeColor = System.Drawing.Color.Gray
        Me.TotalInvoiceValueCaption.Location = New System.Drawing.Point(850, 77)
        Me.TotalInvoiceValueCaption.Name = "Label2"
        Me.TotalInvoiceValueCaption.Size = New System.Drawing.Size(115, 17)
        Me.TotalInvoiceValueCaption.TabIndex = 229
        Me.TotalInvoiceValueCaption.Text = "Total Invoice Value"
        '
        'Label3
        '
        Me.AvgInvoiceValuePerDayCaption.AutoSize = True
        Me.AvgInvoiceValuePerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgInvoiceValuePerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgInvoiceValuePerDayCaption.Location = New System.Drawing.Point(1015, 78)
        Me.AvgInvoiceValuePerDayCaption.Name = "Label3"
        Me.AvgInvoiceValuePerDayCaption.Size = New System.Drawing.Size(161, 17)
        Me.AvgInvoiceValuePerDayCaption.TabIndex = 230
        Me.AvgInvoiceValuePerDayCaption.Text = "Avg. Invoice Value Per Day"
        '
        'lblinvoicecount
        '
        Me.InvoiceCountValue.AutoSize = True
        Me.InvoiceCountValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.InvoiceCountValue.ForeColor = System.Drawing.Color.Black
        Me.InvoiceCountValue.Location = New System.Drawing.Point(850, 27)
        Me.InvoiceCountValue.Name = "lblinvoicecount"
        Me.InvoiceCountValue.Size = New System.Drawing.Size(22, 25)
        Me.InvoiceCountValue.TabIndex = 231
        Me.InvoiceCountValue.Text = "0"
        '
        'lblavginvcount
        '
        Me.AvgInvoiceCountValue.AutoSize = True
        Me.AvgInvoiceCountValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AvgInvoiceCountValue.ForeColor = System.Drawing.Color.Black
        Me.AvgInvoiceCountValue.Location = New System.Drawing.Point(1014, 27)
        Me.AvgInvoiceCountValue.Name = "lblavginvcount"
        Me.AvgInvoiceCountValue.Size = New System.Drawing.Size(22, 25)
        Me.AvgInvoiceCountValue.TabIndex = 232
        Me.AvgInvoiceCountValue.Text = "0"
        '
        'lblinvoicevalue
        '
        Me.InvoiceValue.AutoSize = True
        Me.InvoiceValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.InvoiceValue.ForeColor = System.Drawing.Color.Black
        Me.InvoiceValue.Location = New System.Drawing.Point(850, 95)
        Me.InvoiceValue.Name = "lblinvoicevalue"
        Me.InvoiceValue.Size = New System.Drawing.Size(22, 25)
        Me.InvoiceValue.TabIndex = 233
        Me.InvoiceValue.Text = "0"
        '
        'lblavginvvalue
        '
        Me.AvgInvoiceValue.AutoSize = True
        Me.AvgInvoiceValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AvgInvoiceValue.ForeColor = System.Drawing.Color.Black
        Me.AvgInvoiceValue.Location = New System.Drawing.Point(1013, 95)
        Me.AvgInvoiceValue.Name = "lblavginvvalue"
        Me.AvgInvoiceValue.Size = New System.Drawing.Size(22, 25)
        Me.AvgInvoiceValue.TabIndex = 234
        Me.AvgInvoiceValue.Text = "0"
        '
        'lblinvoicecountchange
        '
        Me.InvoiceCountChange.AutoSize = True
        Me.InvoiceCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InvoiceCountChange.ForeColor = System.Drawing.Color.Green
        Me.InvoiceCountChange.Location = New System.Drawing.Point(852, 52)
        Me.InvoiceCountChange.Name = "lblinvoicecountchange"
        Me.InvoiceCountChange.Size = New System.Drawing.Size(13, 13)
        Me.InvoiceCountChange.TabIndex = 236
        Me.InvoiceCountChange.Text = "0"
        '
        'lblinvoicevaluechange
        '
        Me.InvoiceValueChange.AutoSize = True
        Me.InvoiceValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InvoiceValueChange.ForeColor = System.Drawing.Color.Green
        Me.InvoiceValueChange.Location = New System.Drawing.Point(852, 120)
        Me.InvoiceValueChange.Name = "lblinvoicevaluechange"
        Me.InvoiceValueChange.Size = New System.Drawing.Size(13, 13)
        Me.InvoiceValueChange.TabIndex = 237
        Me.InvoiceValueChange.Text = "0"
        '
        'lblavginvvaluechange
        '
        Me.AvgInvoiceValueChange.AutoSize = True
        Me.AvgInvoiceValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgInvoiceValueChange.ForeColor = System.Drawing.Color.Green
        Me.AvgInvoiceValueChange.Location = New System.Drawing.Point(1015, 120)
        Me.AvgInvoiceValueChange.Name = "lblavginvvaluechange"
        Me.AvgInvoiceValueChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgInvoiceValueChange.TabIndex = 238
        Me.AvgInvoiceValueChange.Text = "0"
        '
        'lblavginvcountchange
        '
        Me.AvgInvoiceCountChange.AutoSize = True
        Me.AvgInvoiceCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgInvoiceCountChange.ForeColor = System.Drawing.Color.Green
        Me.AvgInvoiceCountChange.Location = New System.Drawing.Point(1015, 52)
        Me.AvgInvoiceCountChange.Name = "lblavginvcountchange"
        Me.AvgInvoiceCountChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgInvoiceCountChange.TabIndex = 239
        Me.AvgInvoiceCountChange.Text = "0"
        '
        'Panel1
        '
        Me.MainContentPanel.Controls.Add(Me.ExpenseNoteLabel)
        Me.MainContentPanel.Controls.Add(Me.PurchaseNoteLabel)
        Me.MainContentPanel.Controls.Add(Me.SalesNoteLabel)
        Me.MainContentPanel.Controls.Add(Me.AvgExpenseValuePerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgExpenseCountChange)
        Me.MainContentPanel.Controls.Add(Me.AvgExpenseValueChange)
        Me.MainContentPanel.Controls.Add(Me.ExpenseValueChange)
        Me.MainContentPanel.Controls.Add(Me.ExpenseCountCaption)
        Me.MainContentPanel.Controls.Add(Me.ExpenseCountChange)
        Me.MainContentPanel.Controls.Add(Me.AvgExpensesPerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgExpenseValue)
        Me.MainContentPanel.Controls.Add(Me.TotalExpenseValueCaption)
        Me.MainContentPanel.Controls.Add(Me.ExpenseValue)
        Me.MainContentPanel.Controls.Add(Me.AvgExpenseCount)
        Me.MainContentPanel.Controls.Add(Me.ExpenseCount)
        Me.MainContentPanel.Controls.Add(Me.ExpenseSeparatorPanel)
        Me.MainContentPanel.Controls.Add(Me.ExpenseTitlePanel)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchaseValuePerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchaseCountChange)
        Me.MainContentPanel.Controls.Add(Me.ExpenseChart)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchaseValueChange)
        Me.MainContentPanel.Controls.Add(Me.PurchaseValueChange)
        Me.MainContentPanel.Controls.Add(Me.PurchaseCountCaption)
        Me.MainContentPanel.Controls.Add(Me.PurchaseCountChange)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchasesPerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchaseValue)
        Me.MainContentPanel.Controls.Add(Me.TotalPurchaseValueCaption)
        Me.MainContentPanel.Controls.Add(Me.PurchaseValue)
        Me.MainContentPanel.Controls.Add(Me.AvgPurchaseCount)
        Me.MainContentPanel.Controls.Add(Me.PurchaseCount)
        Me.MainContentPanel.Controls.Add(Me.PurchaseSeparatorPanel)
        Me.MainContentPanel.Controls.Add(Me.PurchaseTitlePanel)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoiceCountChange)
        Me.MainContentPanel.Controls.Add(Me.SalesSeparatorPanel)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoiceValueChange)
        Me.MainContentPanel.Controls.Add(Me.SalesTitlePanel)
        Me.MainContentPanel.Controls.Add(Me.InvoiceValueChange)
        Me.MainContentPanel.Controls.Add(Me.PurchaseChart)
        Me.MainContentPanel.Controls.Add(Me.InvoiceCountCaption)
        Me.MainContentPanel.Controls.Add(Me.InvoiceCountChange)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoicesPerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoiceValue)
        Me.MainContentPanel.Controls.Add(Me.TotalInvoiceValueCaption)
        Me.MainContentPanel.Controls.Add(Me.InvoiceValue)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoiceValuePerDayCaption)
        Me.MainContentPanel.Controls.Add(Me.AvgInvoiceCountValue)
        Me.MainContentPanel.Controls.Add(Me.InvoiceCountValue)
        Me.MainContentPanel.Controls.Add(Me.SalesChart)
        Me.MainContentPanel.Location = New System.Drawing.Point(-1, -1)
        Me.MainContentPanel.Name = "Panel1"
        Me.MainContentPanel.Size = New System.Drawing.Size(1186, 520)
        Me.MainContentPanel.TabIndex = 240
        '
        'Label41
        '
        Me.ExpenseNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ExpenseNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.ExpenseNoteLabel.Location = New System.Drawing.Point(5, 494)
        Me.ExpenseNoteLabel.Name = "Label41"
        Me.ExpenseNoteLabel.Size = New System.Drawing.Size(831, 17)
        Me.ExpenseNoteLabel.TabIndex = 270
        Me.ExpenseNoteLabel.Text = "*based on last 90 days data and compared with previous 90 days data"
        Me.ExpenseNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.PurchaseNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PurchaseNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.PurchaseNoteLabel.Location = New System.Drawing.Point(5, 322)
        Me.PurchaseNoteLabel.Name = "Label40"
        Me.PurchaseNoteLabel.Size = New System.Drawing.Size(831, 17)
        Me.PurchaseNoteLabel.TabIndex = 269
        Me.PurchaseNoteLabel.Text = "*based on last 90 days data and compared with previous 90 days data"
        Me.PurchaseNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.SalesNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalesNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.SalesNoteLabel.Location = New System.Drawing.Point(5, 149)
        Me.SalesNoteLabel.Name = "Label39"
        Me.SalesNoteLabel.Size = New System.Drawing.Size(831, 17)
        Me.SalesNoteLabel.TabIndex = 268
        Me.SalesNoteLabel.Text = "*based on last 90 days data and compared with previous 90 days data"
        Me.SalesNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.AvgExpenseValuePerDayCaption.AutoSize = True
        Me.AvgExpenseValuePerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgExpenseValuePerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgExpenseValuePerDayCaption.Location = New System.Drawing.Point(1015, 421)
        Me.AvgExpenseValuePerDayCaption.Name = "Label27"
        Me.AvgExpenseValuePerDayCaption.Size = New System.Drawing.Size(169, 17)
        Me.AvgExpenseValuePerDayCaption.TabIndex = 267
        Me.AvgExpenseValuePerDayCaption.Text = "Avg. Expense Value Per Day"
        '
        'lblavgexpcountchange
        '
        Me.AvgExpenseCountChange.AutoSize = True
        Me.AvgExpenseCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgExpenseCountChange.ForeColor = System.Drawing.Color.Green
        Me.AvgExpenseCountChange.Location = New System.Drawing.Point(1017, 396)
        Me.AvgExpenseCountChange.Name = "lblavgexpcountchange"
        Me.AvgExpenseCountChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgExpenseCountChange.TabIndex = 266
        Me.AvgExpenseCountChange.Text = "0"
        '
        'lblavgexpvaluechange
        '
        Me.AvgExpenseValueChange.AutoSize = True
        Me.AvgExpenseValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgExpenseValueChange.ForeColor = System.Drawing.Color.Green
        Me.AvgExpenseValueChange.Location = New System.Drawing.Point(1015, 463)
        Me.AvgExpenseValueChange.Name = "lblavgexpvaluechange"
        Me.AvgExpenseValueChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgExpenseValueChange.TabIndex = 265
        Me.AvgExpenseValueChange.Text = "0"
        '
        'lblexpensevaluechange
        '
        Me.ExpenseValueChange.AutoSize = True
        Me.ExpenseValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ExpenseValueChange.ForeColor = System.Drawing.Color.Green
        Me.ExpenseValueChange.Location = New System.Drawing.Point(850, 463)
        Me.ExpenseValueChange.Name = "lblexpensevaluechange"
        Me.ExpenseValueChange.Size = New System.Drawing.Size(13, 13)
        Me.ExpenseValueChange.TabIndex = 264
        Me.ExpenseValueChange.Text = "0"
        '
        'Label31
        '
        Me.ExpenseCountCaption.AutoSize = True
        Me.ExpenseCountCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpenseCountCaption.ForeColor = System.Drawing.Color.Gray
        Me.ExpenseCountCaption.Location = New System.Drawing.Point(850, 354)
        Me.ExpenseCountCaption.Name = "Label31"
        Me.ExpenseCountCaption.Size = New System.Drawing.Size(103, 17)
        Me.ExpenseCountCaption.TabIndex = 256
        Me.ExpenseCountCaption.Text = "No. of Expenses"
        '
        'lblexpensecountchange
        '
        Me.ExpenseCountChange.AutoSize = True
        Me.ExpenseCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ExpenseCountChange.ForeColor = System.Drawing.Color.Green
        Me.ExpenseCountChange.Location = New System.Drawing.Point(850, 396)
        Me.ExpenseCountChange.Name = "lblexpensecountchange"
        Me.ExpenseCountChange.Size = New System.Drawing.Size(13, 13)
        Me.ExpenseCountChange.TabIndex = 263
        Me.ExpenseCountChange.Text = "0"
        '
        'Label33
        '
        Me.AvgExpensesPerDayCaption.AutoSize = True
        Me.AvgExpensesPerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgExpensesPerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgExpensesPerDayCaption.Location = New System.Drawing.Point(1017, 354)
        Me.AvgExpensesPerDayCaption.Name = "Label33"
        Me.AvgExpensesPerDayCaption.Size = New System.Drawing.Size(140, 17)
        Me.AvgExpensesPerDayCaption.TabIndex = 257
        Me.AvgExpensesPerDayCaption.Text = "Avg. Expenses Per Day"
        '
        'lblavgexpvalue
        '
        Me.AvgExpenseValue.AutoSize = True
        Me.AvgExpenseValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AvgExpenseValue.ForeColor = System.Drawing.Color.Black
        Me.AvgExpenseValue.Location = New System.Drawing.Point(1013, 438)
        Me.AvgExpenseValue.Name = "lblavgexpvalue"
        Me.AvgExpenseValue.Size = New System.Drawing.Size(22, 25)
        Me.AvgExpenseValue.TabIndex = 262
        Me.AvgExpenseValue.Text = "0"
        '
        'Label35
        '
        Me.TotalExpenseValueCaption.AutoSize = True
        Me.TotalExpenseValueCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalExpenseValueCaption.ForeColor = System.Drawing.Color.Gray
        Me.TotalExpenseValueCaption.Location = New System.Drawing.Point(850, 421)
        Me.TotalExpenseValueCaption.Name = "Label35"
        Me.TotalExpenseValueCaption.Size = New System.Drawing.Size(123, 17)
        Me.TotalExpenseValueCaption.TabIndex = 258
        Me.TotalExpenseValueCaption.Text = "Total Expense Value"
        '
        'lblexpensevalue
        '
        Me.ExpenseValue.AutoSize = True
        Me.ExpenseValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.ExpenseValue.ForeColor = System.Drawing.Color.Black
        Me.ExpenseValue.Location = New System.Drawing.Point(848, 438)
        Me.ExpenseValue.Name = "lblexpensevalue"
        Me.ExpenseValue.Size = New System.Drawing.Size(22, 25)
        Me.ExpenseValue.TabIndex = 261
        Me.ExpenseValue.Text = "0"
        '
        'lblavgexpcount
        '
        Me.AvgExpenseCount.AutoSize = True
        Me.AvgExpenseCount.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AvgExpenseCount.ForeColor = System.Drawing.Color.Black
        Me.AvgExpenseCount.Location = New System.Drawing.Point(1016, 375)
        Me.AvgExpenseCount.Name = "lblavgexpcount"
        Me.AvgExpenseCount.Size = New System.Drawing.Size(19, 21)
        Me.AvgExpenseCount.TabIndex = 260
        Me.AvgExpenseCount.Text = "0"
        '
        'lblexpensecount
        '
        Me.ExpenseCount.AutoSize = True
        Me.ExpenseCount.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.ExpenseCount.ForeColor = System.Drawing.Color.Black
        Me.ExpenseCount.Location = New System.Drawing.Point(848, 371)
        Me.ExpenseCount.Name = "lblexpensecount"
        Me.ExpenseCount.Size = New System.Drawing.Size(22, 25)
        Me.ExpenseCount.TabIndex = 259
        Me.ExpenseCount.Text = "0"
        '
        'Panel6
        '
        Me.ExpenseSeparatorPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExpenseSeparatorPanel.Location = New System.Drawing.Point(-7, 513)
        Me.ExpenseSeparatorPanel.Name = "Panel6"
        Me.ExpenseSeparatorPanel.Size = New System.Drawing.Size(1200, 5)
        Me.ExpenseSeparatorPanel.TabIndex = 254
        '
        'Panel7
        '
        Me.ExpenseTitlePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExpenseTitlePanel.Controls.Add(Me.ExpenseTitleLabel)
        Me.ExpenseTitlePanel.Location = New System.Drawing.Point(840, 491)
        Me.ExpenseTitlePanel.Name = "Panel7"
        Me.ExpenseTitlePanel.Size = New System.Drawing.Size(346, 24)
        Me.ExpenseTitlePanel.TabIndex = 255
        '
        'Label26
        '
        Me.ExpenseTitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExpenseTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ExpenseTitleLabel.ForeColor = System.Drawing.Color.White
        Me.ExpenseTitleLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExpenseTitleLabel.Name = "Label26"
        Me.ExpenseTitleLabel.Size = New System.Drawing.Size(345, 25)
        Me.ExpenseTitleLabel.TabIndex = 175
        Me.ExpenseTitleLabel.Text = "EXPENSE ANALYSIS"
        Me.ExpenseTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.AvgPurchaseValuePerDayCaption.AutoSize = True
        Me.AvgPurchaseValuePerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgPurchaseValuePerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgPurchaseValuePerDayCaption.Location = New System.Drawing.Point(1015, 248)
        Me.AvgPurchaseValuePerDayCaption.Name = "Label25"
        Me.AvgPurchaseValuePerDayCaption.Size = New System.Drawing.Size(173, 17)
        Me.AvgPurchaseValuePerDayCaption.TabIndex = 253
        Me.AvgPurchaseValuePerDayCaption.Text = "Avg. Purchase Value Per Day"
        '
        'lblavgpurcountchange
        '
        Me.AvgPurchaseCountChange.AutoSize = True
        Me.AvgPurchaseCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgPurchaseCountChange.ForeColor = System.Drawing.Color.Green
        Me.AvgPurchaseCountChange.Location = New System.Drawing.Point(1015, 223)
        Me.AvgPurchaseCountChange.Name = "lblavgpurcountchange"
        Me.AvgPurchaseCountChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgPurchaseCountChange.TabIndex = 252
        Me.AvgPurchaseCountChange.Text = "0"
        '
        'lblavgpurvaluechange
        '
        Me.AvgPurchaseValueChange.AutoSize = True
        Me.AvgPurchaseValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AvgPurchaseValueChange.ForeColor = System.Drawing.Color.Green
        Me.AvgPurchaseValueChange.Location = New System.Drawing.Point(1015, 290)
        Me.AvgPurchaseValueChange.Name = "lblavgpurvaluechange"
        Me.AvgPurchaseValueChange.Size = New System.Drawing.Size(13, 13)
        Me.AvgPurchaseValueChange.TabIndex = 251
        Me.AvgPurchaseValueChange.Text = "0"
        '
        'lblpurchasevaluechange
        '
        Me.PurchaseValueChange.AutoSize = True
        Me.PurchaseValueChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PurchaseValueChange.ForeColor = System.Drawing.Color.Green
        Me.PurchaseValueChange.Location = New System.Drawing.Point(852, 290)
        Me.PurchaseValueChange.Name = "lblpurchasevaluechange"
        Me.PurchaseValueChange.Size = New System.Drawing.Size(13, 13)
        Me.PurchaseValueChange.TabIndex = 250
        Me.PurchaseValueChange.Text = "0"
        '
        'Label17
        '
        Me.PurchaseCountCaption.AutoSize = True
        Me.PurchaseCountCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchaseCountCaption.ForeColor = System.Drawing.Color.Gray
        Me.PurchaseCountCaption.Location = New System.Drawing.Point(850, 181)
        Me.PurchaseCountCaption.Name = "Label17"
        Me.PurchaseCountCaption.Size = New System.Drawing.Size(107, 17)
        Me.PurchaseCountCaption.TabIndex = 242
        Me.PurchaseCountCaption.Text = "No. of Purchases"
        '
        'lblpurchasecountchange
        '
        Me.PurchaseCountChange.AutoSize = True
        Me.PurchaseCountChange.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PurchaseCountChange.ForeColor = System.Drawing.Color.Green
        Me.PurchaseCountChange.Location = New System.Drawing.Point(852, 223)
        Me.PurchaseCountChange.Name = "lblpurchasecountchange"
        Me.PurchaseCountChange.Size = New System.Drawing.Size(13, 13)
        Me.PurchaseCountChange.TabIndex = 249
        Me.PurchaseCountChange.Text = "0"
        '
        'Label19
        '
        Me.AvgPurchasesPerDayCaption.AutoSize = True
        Me.AvgPurchasesPerDayCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgPurchasesPerDayCaption.ForeColor = System.Drawing.Color.Gray
        Me.AvgPurchasesPerDayCaption.Location = New System.Drawing.Point(1015, 181)
        Me.AvgPurchasesPerDayCaption.Name = "Label19"
        Me.AvgPurchasesPerDayCaption.Size = New System.Drawing.Size(144, 17)
        Me.AvgPurchasesPerDayCaption.TabIndex = 243
        Me.AvgPurchasesPerDayCaption.Text = "Avg. Purchases Per Day"
        '
        'lblavgpurvalue
        '
        Me.AvgPurchaseValue.AutoSize = True
        Me.AvgPurchaseValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AvgPurchaseValue.ForeColor = System.Drawing.Color.Black
        Me.AvgPurchaseValue.Location = New System.Drawing.Point(1013, 265)
        Me.AvgPurchaseValue.Name = "lblavgpurvalue"
        Me.AvgPurchaseValue.Size = New System.Drawing.Size(22, 25)
        Me.AvgPurchaseValue.TabIndex = 248
        Me.AvgPurchaseValue.Text = "0"
        '
        'Label21
        '
        Me.TotalPurchaseValueCaption.AutoSize = True
        Me.TotalPurchaseValueCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalPurchaseValueCaption.ForeColor = System.Drawing.Color.Gray
        Me.TotalPurchaseValueCaption.Location = New System.Drawing.Point(850, 248)
        Me.TotalPurchaseValueCaption.Name = "Label21"
        Me.TotalPurchaseValueCaption.Size = New System.Drawing.Size(127, 17)
        Me.TotalPurchaseValueCaption.TabIndex = 244
        Me.TotalPurchaseValueCaption.Text = "Total Purchase Value"
        '
        'lblpurchasevalue
        '
        Me.PurchaseValue.AutoSize = True
        Me.PurchaseValue.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.PurchaseValue.ForeColor = System.Drawing.Color.Black
        Me.PurchaseValue.Location = New System.Drawing.Point(850, 265)
        Me.PurchaseValue.Name = "lblpurchasevalue"
        Me.PurchaseValue.Size = New System.Drawing.Size(22, 25)
        Me.PurchaseValue.TabIndex = 247
        Me.PurchaseValue.Text = "0"
        '
        'lblavgpurcount
        '
        Me.AvgPurchaseCount.AutoSize = True
        Me.AvgPurchaseCount.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AvgPurchaseCount.ForeColor = System.Drawing.Color.Black
        Me.AvgPurchaseCount.Location = New System.Drawing.Point(1014, 202)
        Me.AvgPurchaseCount.Name = "lblavgpurcount"
        Me.AvgPurchaseCount.Size = New System.Drawing.Size(19, 21)
        Me.AvgPurchaseCount.TabIndex = 246
        Me.AvgPurchaseCount.Text = "0"
        '
        'lblpurchasecount
        '
        Me.PurchaseCount.AutoSize = True
        Me.PurchaseCount.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.PurchaseCount.ForeColor = System.Drawing.Color.Black
        Me.PurchaseCount.Location = New System.Drawing.Point(850, 198)
        Me.PurchaseCount.Name = "lblpurchasecount"
        Me.PurchaseCount.Size = New System.Drawing.Size(22, 25)
        Me.PurchaseCount.TabIndex = 245
        Me.PurchaseCount.Text = "0"
        '
        'Panel2
        '
        Me.PurchaseSeparatorPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchaseSeparatorPanel.Location = New System.Drawing.Point(-7, 341)
        Me.PurchaseSeparatorPanel.Name = "Panel2"
        Me.PurchaseSeparatorPanel.Size = New System.Drawing.Size(1200, 5)
        Me.PurchaseSeparatorPanel.TabIndex = 240
        '
        'Panel5
        '
        Me.PurchaseTitlePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchaseTitlePanel.Controls.Add(Me.PurchaseTitleLabel)
        Me.PurchaseTitlePanel.Location = New System.Drawing.Point(840, 319)
        Me.PurchaseTitlePanel.Name = "Panel5"
        Me.PurchaseTitlePanel.Size = New System.Drawing.Size(346, 24)
        Me.PurchaseTitlePanel.TabIndex = 241
        '
        'Label13
        '
        Me.PurchaseTitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchaseTitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.PurchaseTitleLabel.ForeColor = System.Drawing.Color.White
        Me.PurchaseTitleLabel.Location = New System.Drawing.Point(3, 0)
        Me.PurchaseTitleLabel.Name = "Label13"
        Me.PurchaseTitleLabel.Size = New System.Drawing.Size(343, 25)
        Me.PurchaseTitleLabel.TabIndex = 175
        Me.PurchaseTitleLabel.Text = "PURCHASE ANALYSIS"
        Me.PurchaseTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackgroundSearch
        '
        Me.DataWorker.WorkerSupportsCancellation = True
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(567, 233)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 241
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'frmanalysisbusinesstrend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 517)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.MainContentPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmanalysisbusinesstrend"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Business Analysis"
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchaseChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SalesTitlePanel.ResumeLayout(False)
        Me.MainContentPanel.ResumeLayout(False)
        Me.MainContentPanel.PerformLayout()
        Me.ExpenseTitlePanel.ResumeLayout(False)
        Me.PurchaseTitlePanel.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SalesChart As DataVisualization.Charting.Chart
    Friend WithEvents PurchaseChart As DataVisualization.Charting.Chart
    Friend WithEvents ExpenseChart As DataVisualization.Charting.Chart
    Friend WithEvents SalesSeparatorPanel As Panel
    Friend WithEvents SalesTitlePanel As Panel
    Friend WithEvents SalesTitleLabel As Label
    Friend WithEvents InvoiceCountCaption As Label
    Friend WithEvents AvgInvoicesPerDayCaption As Label
    Friend WithEvents TotalInvoiceValueCaption As Label
    Friend WithEvents AvgInvoiceValuePerDayCaption As Label
    Friend WithEvents InvoiceCountValue As Label
    Friend WithEvents AvgInvoiceCountValue As Label
    Friend WithEvents InvoiceValue As Label
    Friend WithEvents AvgInvoiceValue As Label
    Friend WithEvents InvoiceCountChange As Label
    Friend WithEvents InvoiceValueChange As Label
    Friend WithEvents AvgInvoiceValueChange As Label
    Friend WithEvents AvgInvoiceCountChange As Label
    Friend WithEvents MainContentPanel As Panel
    Friend WithEvents PurchaseSeparatorPanel As Panel
    Friend WithEvents PurchaseTitlePanel As Panel
    Friend WithEvents PurchaseTitleLabel As Label
    Friend WithEvents AvgPurchaseValuePerDayCaption As Label
    Friend WithEvents AvgPurchaseCountChange As Label
    Friend WithEvents AvgPurchaseValueChange As Label
    Friend WithEvents PurchaseValueChange As Label
    Friend WithEvents PurchaseCountCaption As Label
    Friend WithEvents PurchaseCountChange As Label
    Friend WithEvents AvgPurchasesPerDayCaption As Label
    Friend WithEvents AvgPurchaseValue As Label
    Friend WithEvents TotalPurchaseValueCaption As Label
    Friend WithEvents PurchaseValue As Label
    Friend WithEvents AvgPurchaseCount As Label
    Friend WithEvents PurchaseCount As Label
    Friend WithEvents AvgExpenseValuePerDayCaption As Label
    Friend WithEvents AvgExpenseCountChange As Label
    Friend WithEvents AvgExpenseValueChange As Label
    Friend WithEvents ExpenseValueChange As Label
    Friend WithEvents ExpenseCountCaption As Label
    Friend WithEvents ExpenseCountChange As Label
    Friend WithEvents AvgExpensesPerDayCaption As Label
    Friend WithEvents AvgExpenseValue As Label
    Friend WithEvents TotalExpenseValueCaption As Label
    Friend WithEvents ExpenseValue As Label
    Friend WithEvents AvgExpenseCount As Label
    Friend WithEvents ExpenseCount As Label
    Friend WithEvents ExpenseSeparatorPanel As Panel
    Friend WithEvents ExpenseTitlePanel As Panel
    Friend WithEvents ExpenseTitleLabel As Label
    Friend WithEvents SalesNoteLabel As Label
    Friend WithEvents ExpenseNoteLabel As Label
    Friend WithEvents PurchaseNoteLabel As Label
    Friend WithEvents DataWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImage As PictureBox
End Class
