' Builds an item-wise sales report for a date range. Filters for group, brand, item, client text,
' staff and invoice type are copied into fields, and a BackgroundWorker then merges the matching
' invoice lines into one row per item id in dtdata. The completion handler fills the totals
' labels, binds a copy of dtdata to the grid and charts the ten largest item quantities from
' itemtotals. Print, PDF, email and Excel all read the seven-column dtexportprint, which is
' rebuilt from dtdata's current view, so the grid's sort order is kept. The client and item boxes
' each drive a pop-up list filled from in-memory dictionaries.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class ItemwiseSalesReportForm
    ''' <summary>
    ''' The connection string is read once when the form is built. The shared cn connection is used
    ''' only by lddstaff; each worker query opens its own connection from the same string.
    ''' </summary>
    Dim sqlconnectionstring As String = BillingData.GetConnectionString()
    Dim cn As New SqlCeConnection(sqlconnectionstring)
    Dim cursymb As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Set by FormClosing when the worker is still running. RunWorkerCompleted checks it so it can
    ''' close the form instead of showing results.
    ''' </summary>
    Dim closerequested As Boolean = False
    ''' <summary>
    ''' Holds one row per ItemId, with Qty, Amount and TaxAmount summed over the matching invoice
    ''' lines. It is cleared and refilled on every search, and the grid is bound to a copy of it,
    ''' not to this table.
    ''' </summary>
    Dim dtdata As New DataTable
    ''' <summary>
    ''' Holds quantity totals per ItemName, rebuilt from dtdata after each search and used only as
    ''' the chart's data.
    ''' </summary>
    Dim itemtotals As New DataTable
    ''' <summary>
    ''' Seven text columns, in the order serial, item, qty, amount, tax rate, tax amount and line
    ''' total. They map onto the report's second dataset and onto Excel columns A to G.
    ''' </summary>
    Dim dtexportprint As New DataTable
    ''' <summary>
    ''' Marks dtexportprint as out of date. A search or a grid sort sets it, and
    ''' preparedatatoexportprint clears it after rebuilding, so repeated exports skip the rebuild.
    ''' </summary>
    Dim todatapresent As Boolean = False
    Dim searchtext As String = String.Empty
    Dim staffname As String = String.Empty
    Dim dtestart As Date
    Dim dtend As Date
    Dim rtype As String = String.Empty
    ''' <summary>
    ''' Set by SearchButton_Click to "ALL", "STAFF", "CLIENT" or "GENERAL" before the worker starts.
    ''' It selects the branch in SearchWorker_DoWork, where "GENERAL" falls to Case Else.
    ''' </summary>
    Dim searchtype As String = String.Empty
    Dim adtclientsmain As New DataTable
    ''' <summary>
    ''' Maps each client name to its lower-case form, so the pop-up can match typed text without
    ''' regard to case.
    ''' </summary>
    Dim dictclientnames As New Dictionary(Of String, String)
    ''' <summary>
    ''' One-shot flag. It is set when the client list opens so that the text box's next LostFocus,
    ''' caused by focus moving into the list, does not hide the list again.
    ''' </summary>
    Dim donotcheckformatch As Boolean = False
    Dim adtitemsmain As New DataTable
    ''' <summary>
    ''' Maps each product name to its lower-case form for the item pop-up, in the same way
    ''' dictclientnames works for clients.
    ''' </summary>
    Dim dictitems As New Dictionary(Of String, String)
    Dim donotcheckformatchitems As Boolean = False
    ''' <summary>
    ''' True only when the product lookup returned at least one row; ItemTextBox_TextChanged builds
    ''' no suggestions without it.
    ''' </summary>
    Dim itemsavailable As Boolean = False
    ''' <summary>
    ''' These three ids are resolved from the typed names in SearchButton_Click's general branch. An
    ''' empty string means that filter is not applied in DoWork.
    ''' </summary>
    Dim groupid As String = String.Empty
    Dim brandid As String = String.Empty
    Dim itemid As String = String.Empty
    ''' <summary>
    ''' Maps ItemId to the index of its row in dtdata. The index is stored as text and converted
    ''' back to Integer when read, which is how repeated invoice lines for one item merge into a
    ''' single row.
    ''' </summary>
    Dim dictproducts As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set in the Shown handler. When true, the PDF, print, email and Excel buttons do nothing.
    ''' </summary>
    Dim exportcancel As Boolean = False
    Dim srcitem As String = String.Empty
    Dim dtheader As New DataTable
    Dim filepath As String = String.Empty

    ''' <summary>
    ''' Shows the form only to users with view rights for this report. It then sets defaults, builds
    ''' the tables and lookups, and runs a first search.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without the "View" right the form shows a warning and closes before any table or lookup
        ' is loaded.
        If Not UserRights.IsAllowed("itemwise_sale_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Close()
        Else
            ' Layout stays suspended while the controls are filled, and is resumed before the
            ' first search starts.
            Me.SuspendLayout()
            ResultsGrid.AutoGenerateColumns = False
            ' The default window runs from thirty days ago up to today. dtestart and dtend take
            ' only the date part of each picker.
            FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
            UptoPicker.Value = Now
            dtestart = FromPicker.Value.Date
            dtend = UptoPicker.Value.Date
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            ' Column schemas must exist before any search, because DoWork and the totals loop add
            ' rows by position into these tables.
            adtcreate()
            adtcreatetotals()
            adtexportcreate()
            lddrsbrand()
            lddrsgroup()
            loadclients()
            lddstaff()
            loaditems()
            ' Setting index 0 raises TypeBox_SelectedIndexChanged, which fills rtype. This must
            ' happen before the search below, because every query branches on rtype.
            TypeBox.SelectedIndex = 0
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & "0.00"
            Me.ResumeLayout()
            ' With all filters blank and the staff placeholder at index 0, this first search takes
            ' the "ALL" branch.
            SearchButton_Click(SearchButton, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Column order matters: DoWork adds rows positionally as id, name, qty, amount, rate text, tax
    ''' amount. Qty arrives as a string and the DataTable converts it to Decimal.
    ''' </summary>
    Private Sub adtcreate()
        dtdata.Columns.Add("ItemId", GetType(String))
        dtdata.Columns.Add("ItemName", GetType(String))
        dtdata.Columns.Add("Qty", GetType(Decimal))
        dtdata.Columns.Add("Amount", GetType(Decimal))
        dtdata.Columns.Add("Tax", GetType(String))
        dtdata.Columns.Add("TaxAmount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Rows are added positionally as name then quantity. "Total" is the column the chart sorts on.
    ''' </summary>
    Private Sub adtcreatetotals()
        itemtotals.Columns.Add("ItemName", GetType(String))
        itemtotals.Columns.Add("Total", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' All seven columns are strings, so amounts reach the report and Excel already formatted as
    ''' text.
    ''' </summary>
    Private Sub adtexportcreate()
        dtexportprint.Columns.Add("Col1", GetType(String))
        dtexportprint.Columns.Add("Col2", GetType(String))
        dtexportprint.Columns.Add("Col3", GetType(String))
        dtexportprint.Columns.Add("Col4", GetType(String))
        dtexportprint.Columns.Add("Col5", GetType(String))
        dtexportprint.Columns.Add("Col6", GetType(String))
        dtexportprint.Columns.Add("Col7", GetType(String))
    End Sub

    ''' <summary>
    ''' The combo is bound to the group lookup with Id as value. Text is cleared so that, as
    ''' SearchButton_Click sees it, no group filter is active until one is typed or picked.
    ''' </summary>
    Private Sub lddrsgroup()
        GroupBox.DataSource = BillingData.LoadLookupTable("group")
        GroupBox.ValueMember = "Id"
        GroupBox.DisplayMember = "GroupName"
        GroupBox.Text = ""
    End Sub

    ''' <summary>
    ''' Works like lddrsgroup. A blank BrandBox.Text means no brand filter.
    ''' </summary>
    Private Sub lddrsbrand()
        BrandBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandBox.ValueMember = "Id"
        BrandBox.DisplayMember = "BrandName"
        BrandBox.Text = ""
    End Sub

    ''' <summary>
    ''' Fills dictclientnames from the unique-client lookup. Dictionary.Add throws on a repeated
    ''' key, so the names returned must be distinct.
    ''' </summary>
    Private Sub loadclients()
        adtclientsmain = BillingData.LoadLookupTable("uniqueclientnames")
        For Each drow As DataRow In adtclientsmain.Rows
            dictclientnames.Add(drow("FullName").ToString, drow("FullName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Fills StaffBox from EmployeeRegister through the form's shared connection, then puts a
    ''' "Select" row at the top. SearchButton_Click reads that row as "no staff filter".
    ''' </summary>
    Private Sub lddstaff()
        Dim da As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim str As String = Nothing
        ' Leaves out deleted employees, lists the newest ids first, and shows each one as its name
        ' followed by its EmpId in brackets.
        str = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by id desc"
        cn.Open()
        cmd = New SqlCeCommand(str, cn)
        da.SelectCommand = cmd
        da.Fill(ds)
        da.Dispose()
        cmd.Dispose()
        cn.Close()
        ' The placeholder uses EmpId "0" and sits at index 0. Every staff check in
        ' SearchButton_Click compares SelectedIndex with 0 rather than reading this value.
        Dim dr As DataRow = ds.Tables(0).NewRow()
        dr("EmpId") = "0"
        dr("EmpName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)
        StaffBox.DataSource = ds.Tables(0)
        StaffBox.ValueMember = "EmpId"
        StaffBox.DisplayMember = "EmpName"
        StaffBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Blanks every filter, returns to the default thirty-day window and searches again. With the
    ''' filters blank, the search takes the "ALL" branch.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ItemTextBox.Text = ""
        GroupBox.Text = ""
        BrandBox.Text = ""
        ClientTextBox.Text = ""
        StaffBox.SelectedIndex = 0
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        dtestart = FromPicker.Value.Date
        dtend = UptoPicker.Value.Date
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes a one-based serial number into the first cell of each row as it paints, so the
    ''' numbers follow whatever sort the grid shows. The check skips the write when the cell already
    ''' holds the right number.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form. The close still passes through FormClosing, which may defer it while
    ''' a search runs.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A running search blocks the close. The handler asks the worker to cancel, cancels this close
    ''' and disables the form; RunWorkerCompleted then sees closerequested and calls Close again.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy Then
            closerequested = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks one of four search modes from which filters are filled, copies the inputs into fields,
    ''' and starts the worker. Every branch refuses to start while a previous search is still
    ''' running.
    ''' </summary>
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' SelectedValue is the EmpId of the chosen staff member. This value is compared with
        ' S.SoldBy in the queries.
        If StaffBox.SelectedIndex > 0 Then
            staffname = StaffBox.SelectedValue
        Else
            staffname = String.Empty
        End If
        ' No group, brand, item, client or staff: a plain date-range search over all invoice
        ' lines.
        If Trim(GroupBox.Text) = "" And Trim(BrandBox.Text) = "" And Trim(ItemTextBox.Text) = "" And Trim(ClientTextBox.Text) = "" And StaffBox.SelectedIndex = 0 Then
            If Not SearchWorker.IsBusy Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = False
                searchtext = Trim(ClientTextBox.Text)
                dtestart = FromPicker.Value.Date
                dtend = UptoPicker.Value.Date
                searchtype = "ALL"
                SearchWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        ElseIf Trim(GroupBox.Text) = "" And Trim(BrandBox.Text) = "" And Trim(ItemTextBox.Text) = "" And Trim(ClientTextBox.Text) = "" And StaffBox.SelectedIndex > 0 Then
            If Not SearchWorker.IsBusy Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = False
                searchtext = Trim(ClientTextBox.Text)
                dtestart = FromPicker.Value.Date
                dtend = UptoPicker.Value.Date
                searchtype = "STAFF"
                SearchWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        ElseIf Trim(GroupBox.Text) = "" And Trim(BrandBox.Text) = "" And Trim(ItemTextBox.Text) = "" And Trim(ClientTextBox.Text) <> "" Then
            If Not SearchWorker.IsBusy Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = False
                searchtext = Trim(ClientTextBox.Text)
                dtestart = FromPicker.Value.Date
                dtend = UptoPicker.Value.Date
                searchtype = "CLIENT"
                SearchWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' Reached only when group, brand or item holds text. Each filled name must resolve to
            ' an id, or the search stops with a message.
            groupid = String.Empty
            If Trim(GroupBox.Text) <> "" Then
                groupid = BillingData.GetGroupIdByName(Trim(GroupBox.Text))
                ' In VB, comparing a String with Nothing using = is also true for an empty string,
                ' so a lookup that returns "" stops the search too.
                If groupid = Nothing Then
                    MessageBox.Show("Enter Group")
                    Exit Sub
                End If
            End If
            brandid = String.Empty
            If Trim(BrandBox.Text) <> "" Then
                brandid = BillingData.GetBrandIdByName(Trim(BrandBox.Text))
                If brandid = Nothing Then
                    MessageBox.Show("Enter Brand")
                    Exit Sub
                End If
            End If
            itemid = String.Empty
            If Trim(ItemTextBox.Text) <> "" Then
                itemid = BillingData.GetProductIdByName(Trim(ItemTextBox.Text))
                If itemid = Nothing Then
                    MessageBox.Show("You need to select item first", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' The group, brand and item ids stay in fields for DoWork. Client text and staff still
            ' narrow the per-item queries there.
            If Not SearchWorker.IsBusy Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = False
                searchtext = Trim(ClientTextBox.Text)
                dtestart = FromPicker.Value.Date
                dtend = UptoPicker.Value.Date
                searchtype = "GENERAL"
                SearchWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It fills dtdata according to searchtype, then builds itemtotals
    ''' and dtexportprint from it, and touches no controls.
    ''' </summary>
    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim dt As New DataTable
        ' Clearing the sort puts rows back in insertion order. This matters because dictproducts
        ' stores positions in dtdata.Rows, and preparedatatoexportprint reads DefaultView.
        dtdata.Clear()
        dtdata.DefaultView.Sort = String.Empty
        dictproducts.Clear()
        Dim query As String = String.Empty
        ' Each branch runs its query and then merges the returned lines into dtdata with the same
        ' accumulate-by-ItemId loop.
        Select Case searchtype
            Case "ALL"
                ' When rtype is "All" the InvoiceType condition is left out. Both forms keep only
                ' non-deleted invoices and lines dated from dtestart to dtend inclusive, in
                ' invoice id order.
                If rtype = "All" Then
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                Else
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                End If
                Using conn As New SqlCeConnection(sqlconnectionstring)
                    Using cmd As New SqlCeCommand(query, conn)
                        ' All parameters are supplied whichever query text was chosen, including
                        ' SoldBy, which this query does not reference.
                        cmd.Parameters.AddWithValue("FromDate", dtestart)
                        cmd.Parameters.AddWithValue("ToDate", dtend)
                        cmd.Parameters.AddWithValue("Type", rtype)
                        cmd.Parameters.AddWithValue("SoldBy", staffname)
                        Using sda As New SqlCeDataAdapter(cmd)
                            sda.Fill(dt)
                        End Using
                    End Using
                End Using
                Dim iid As Integer = 0
                Dim iline As Integer = 0
                Dim irate As Decimal = 0
                Dim itaxamt As Decimal = 0
                Dim sdrate As String = String.Empty
                For Each drow As DataRow In dt.Rows
                    ' A known ItemId gives its row index in dtdata; -1 marks an item not yet seen
                    ' in this search.
                    If dictproducts.ContainsKey(drow("ItemId").ToString) Then
                        iid = dictproducts.Item(drow("ItemId").ToString)
                    Else
                        iid = -1
                    End If
                    ' Converts the rate to tax for this line. For IGSTRate "18" and Amount 500: 18
                    ' becomes 0.18, and 0.18 × 500 gives 90. A zero rate leaves irate at 0, so the
                    ' line adds no tax.
                    irate = Val(drow("IGSTRate"))
                    If irate > 0 Then irate = irate / 100
                    irate = irate * CDec(drow("Amount"))
                    ' The rate text is shown as a percentage only when a single invoice type is
                    ' selected. With "All" the column is blanked.
                    sdrate = drow("IGSTRate")
                    If sdrate <> "" Then
                        If rtype = "All" Then
                            sdrate = ""
                        Else
                            sdrate = sdrate & "%"
                        End If
                    End If
                    ' The first line for an item creates its row, and its position is recorded
                    ' under the ItemId.
                    If iid < 0 Then
                        dtdata.Rows.Add(drow("ItemId").ToString, drow("ItemName").ToString, drow("Qty").ToString, CDec(drow("Amount")), sdrate, Math.Round(irate, 2))
                        dictproducts.Add(drow("ItemId").ToString, dtdata.Rows.Count - 1)
                    Else
                        ' Later lines add to the stored row. If the line above is followed by one
                        ' of Amount 200 at 18%, the row becomes Amount 700 and TaxAmount 90 + 36 =
                        ' 126.00, and the quantities are summed.
                        dtdata.Rows(iid)("Qty") = CDec(drow("Qty").ToString) + CDec(dtdata.Rows(iid)("Qty"))
                        dtdata.Rows(iid)("Amount") = CDec(drow("Amount")) + CDec(dtdata.Rows(iid)("Amount"))
                        itaxamt = irate + CDec(dtdata.Rows(iid)("TaxAmount"))
                        dtdata.Rows(iid)("TaxAmount") = Math.Round(itaxamt, 2)
                    End If
                    iline = iline + 1
                Next
                iline = 0
            ' Same as "ALL", with S.SoldBy = @SoldBy added to both query forms.
            Case "STAFF"
                If rtype = "All" Then
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                Else
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                End If
                Using conn As New SqlCeConnection(sqlconnectionstring)
                    Using cmd As New SqlCeCommand(query, conn)
                        cmd.Parameters.AddWithValue("FromDate", dtestart)
                        cmd.Parameters.AddWithValue("ToDate", dtend)
                        cmd.Parameters.AddWithValue("Type", rtype)
                        cmd.Parameters.AddWithValue("SoldBy", staffname)
                        Using sda As New SqlCeDataAdapter(cmd)
                            sda.Fill(dt)
                        End Using
                    End Using
                End Using
                Dim iid As Integer = 0
                Dim iline As Integer = 0
                Dim irate As Decimal = 0
                Dim itaxamt As Decimal = 0
                Dim sdrate As String = String.Empty
                For Each drow As DataRow In dt.Rows
                    If dictproducts.ContainsKey(drow("ItemId").ToString) Then
                        iid = dictproducts.Item(drow("ItemId").ToString)
                    Else
                        iid = -1
                    End If
                    irate = Val(drow("IGSTRate"))
                    If irate > 0 Then irate = irate / 100
                    irate = irate * CDec(drow("Amount"))
                    ' In this branch the rate text gets " %", with a space, and the new row's tax
                    ' is passed as a "0.00" formatted string that the Decimal column converts
                    ' back.
                    sdrate = drow("IGSTRate")
                    If sdrate <> "" Then
                        If rtype = "All" Then
                            sdrate = ""
                        Else
                            sdrate = sdrate & " %"
                        End If
                    End If
                    If iid < 0 Then
                        dtdata.Rows.Add(drow("ItemId").ToString, drow("ItemName").ToString, drow("Qty").ToString, CDec(drow("Amount")), sdrate, Format(irate, "0.00"))
                        dictproducts.Add(drow("ItemId").ToString, dtdata.Rows.Count - 1)
                    Else
                        dtdata.Rows(iid)("Qty") = CDec(drow("Qty").ToString) + CDec(dtdata.Rows(iid)("Qty"))
                        dtdata.Rows(iid)("Amount") = CDec(drow("Amount")) + CDec(dtdata.Rows(iid)("Amount"))
                        itaxamt = irate + CDec(dtdata.Rows(iid)("TaxAmount"))
                        dtdata.Rows(iid)("TaxAmount") = Math.Round(itaxamt, 2)
                    End If
                    iline = iline + 1
                Next
                iline = 0
            ' Client name search. Four query forms cover the combinations of invoice-type filter
            ' and staff filter, and each matches S.ClientName by LIKE.
            Case "CLIENT"
                If rtype = "All" Then
                    If staffname = String.Empty Then
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                    End If
                Else
                    If staffname = String.Empty Then
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                    End If
                End If
                Using conn As New SqlCeConnection(sqlconnectionstring)
                    Using cmd As New SqlCeCommand(query, conn)
                        ' The search text is wrapped in wildcards, so "sha" matches any client
                        ' name that contains "sha" anywhere.
                        cmd.Parameters.AddWithValue("@SearchWord", "%" & searchtext & "%")
                        cmd.Parameters.AddWithValue("FromDate", dtestart)
                        cmd.Parameters.AddWithValue("ToDate", dtend)
                        cmd.Parameters.AddWithValue("Type", rtype)
                        cmd.Parameters.AddWithValue("SoldBy", staffname)
                        Using sda As New SqlCeDataAdapter(cmd)
                            sda.Fill(dt)
                        End Using
                    End Using
                End Using
                Dim iid As Integer = 0
                Dim iline As Integer = 0
                Dim irate As Decimal = 0
                Dim itaxamt As Decimal = 0
                Dim sdrate As String = String.Empty
                For Each drow As DataRow In dt.Rows
                    If dictproducts.ContainsKey(drow("ItemId").ToString) Then
                        iid = dictproducts.Item(drow("ItemId").ToString)
                    Else
                        iid = -1
                    End If
                    irate = Val(drow("IGSTRate"))
                    If irate > 0 Then irate = irate / 100
                    irate = irate * CDec(drow("Amount"))
                    ' This branch appends " %" to the rate text whether or not rtype is "All".
                    sdrate = drow("IGSTRate")
                    If sdrate <> "" Then
                        sdrate = sdrate & " %"
                    End If
                    If iid < 0 Then
                        dtdata.Rows.Add(drow("ItemId").ToString, drow("ItemName").ToString, drow("Qty").ToString, CDec(drow("Amount")), sdrate, Format(irate, "0.00"))
                        dictproducts.Add(drow("ItemId").ToString, dtdata.Rows.Count - 1)
                    Else
                        dtdata.Rows(iid)("Qty") = CDec(drow("Qty").ToString) + CDec(dtdata.Rows(iid)("Qty"))
                        dtdata.Rows(iid)("Amount") = CDec(drow("Amount")) + CDec(dtdata.Rows(iid)("Amount"))
                        itaxamt = irate + CDec(dtdata.Rows(iid)("TaxAmount"))
                        dtdata.Rows(iid)("TaxAmount") = Math.Round(itaxamt, 2)
                    End If
                    iline = iline + 1
                Next
                iline = 0
            ' General mode first finds the matching product ids in ProductMaster, then queries
            ' invoice lines one product at a time.
            Case Else
                ' Group alone, group with brand, or brand alone each pick a query. These three are
                ' exclusive, and at least one id or itemid is set when this branch runs.
                If groupid <> String.Empty And brandid = String.Empty Then
                    query = "SELECT Id from ProductMaster WHERE GroupName = @GroupId Order By Id ASC"
                End If
                If groupid <> String.Empty And brandid <> String.Empty Then
                    query = "SELECT Id from ProductMaster WHERE GroupName = @GroupId and Brand = @BrandId Order By Id ASC"
                End If
                If groupid = String.Empty And brandid <> String.Empty Then
                    query = "SELECT Id from ProductMaster WHERE Brand = @BrandId Order By Id ASC"
                End If
                ' A selected item replaces any group or brand query, so only that one product id
                ' is searched.
                If itemid <> String.Empty Then
                    query = "SELECT Id from ProductMaster WHERE Id = @ItemId Order By Id ASC"
                End If
                Using conn As New SqlCeConnection(sqlconnectionstring)
                    Using cmd As New SqlCeCommand(query, conn)
                        cmd.Parameters.AddWithValue("ItemId", itemid)
                        cmd.Parameters.AddWithValue("GroupId", groupid)
                        cmd.Parameters.AddWithValue("BrandId", brandid)
                        Using sda As New SqlCeDataAdapter(cmd)
                            sda.Fill(dt)
                        End Using
                    End Using
                End Using
                ' One table is reused for the lines of each product, and it is cleared at the top
                ' of every pass.
                Dim ditype As New DataTable
                For Each drow As DataRow In dt.Rows
                    ditype.Clear()
                    ' Chooses among eight query forms: with or without client text, invoice type
                    ' and staff. All of them are tied to the current product's id.
                    If searchtext = "" Then
                        If rtype = "All" Then
                            If staffname = String.Empty Then
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                            Else
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                            End If
                        Else
                            If staffname = String.Empty Then
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                            Else
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                            End If
                        End If
                    Else
                        If rtype = "All" Then
                            If staffname = String.Empty Then
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                            Else
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                            End If
                        Else
                            If staffname = String.Empty Then
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0 Order By S.Id ASC"
                            Else
                                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate from SaleInvoiceParticulars P, SaleInvoices S WHERE S.ClientName LIKE @SearchWord and P.ItemId = @ItemId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and S.SoldBy = @SoldBy and P.Deleted = 0 Order By S.Id ASC"
                            End If
                        End If
                    End If
                    Using conn As New SqlCeConnection(sqlconnectionstring)
                        Using cmd As New SqlCeCommand(query, conn)
                            cmd.Parameters.AddWithValue("@SearchWord", "%" & searchtext & "%")
                            cmd.Parameters.AddWithValue("FromDate", dtestart)
                            cmd.Parameters.AddWithValue("ToDate", dtend)
                            cmd.Parameters.AddWithValue("Type", rtype)
                            ' The product id from the ProductMaster result limits this query to
                            ' one item's lines.
                            cmd.Parameters.AddWithValue("ItemId", drow("Id").ToString)
                            cmd.Parameters.AddWithValue("SoldBy", staffname)
                            Using sda As New SqlCeDataAdapter(cmd)
                                sda.Fill(ditype)
                            End Using
                        End Using
                    End Using
                    Dim iid As Integer = 0
                    Dim iline As Integer = 0
                    Dim irate As Decimal = 0
                    Dim itaxamt As Decimal = 0
                    Dim sdrate As String = String.Empty
                    ' Same merge as the other branches. Because each pass covers one product,
                    ' every ItemId normally creates its row in its own pass.
                    For Each drow2 As DataRow In ditype.Rows
                        If dictproducts.ContainsKey(drow2("ItemId").ToString) Then
                            iid = dictproducts.Item(drow2("ItemId").ToString)
                        Else
                            iid = -1
                        End If
                        irate = Val(drow2("IGSTRate"))
                        If irate > 0 Then irate = irate / 100
                        irate = irate * CDec(drow2("Amount"))
                        sdrate = drow2("IGSTRate")
                        If sdrate <> "" Then
                            If rtype = "All" Then
                                sdrate = ""
                            Else
                                sdrate = sdrate & " %"
                            End If
                        End If
                        If iid < 0 Then
                            dtdata.Rows.Add(drow2("ItemId").ToString, drow2("ItemName").ToString, drow2("Qty").ToString, CDec(drow2("Amount")), sdrate, Format(irate, "0.00"))
                            dictproducts.Add(drow2("ItemId").ToString, dtdata.Rows.Count - 1)
                        Else
                            dtdata.Rows(iid)("Qty") = CDec(drow2("Qty").ToString) + CDec(dtdata.Rows(iid)("Qty"))
                            dtdata.Rows(iid)("Amount") = CDec(drow2("Amount")) + CDec(dtdata.Rows(iid)("Amount"))
                            itaxamt = irate + CDec(dtdata.Rows(iid)("TaxAmount"))
                            dtdata.Rows(iid)("TaxAmount") = Math.Round(itaxamt, 2)
                        End If
                        iline = iline + 1
                    Next
                    iline = 0
                Next
        End Select
        '# ITEM TOTALS CALCULATION #
        itemtotals.Clear()
        Dim rid As Integer = 0
        Dim dictitemtotal As New Dictionary(Of String, String)
        For Each drow As DataRow In dtdata.Rows
            ' dictitemtotal maps each name to its row index in itemtotals, stored as text in the
            ' same way as dictproducts.
            If dictitemtotal.ContainsKey(drow("ItemName").ToString) Then
                rid = dictitemtotal.Item(drow("ItemName").ToString)
            Else
                rid = -1
            End If
            If rid < 0 Then
                itemtotals.Rows.Add(drow("ItemName"), drow("Qty"))
                dictitemtotal.Add(drow("ItemName").ToString, itemtotals.Rows.Count - 1)
            Else
                itemtotals.Rows(rid)("Total") = CDec(drow("Qty")) + CDec(itemtotals.Rows(rid)("Total"))
            End If
        Next
        ' Marks the export table as stale and rebuilds it at once, so the export rows match the
        ' new search.
        todatapresent = True
        preparedatatoexportprint()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. It either finishes a deferred close or shows the
    ''' results.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close requested during the search is carried out here, and the results are not shown.
        If closerequested Then
            Me.Close()
            closerequested = False
        Else
            LoadingImage.Visible = False
            ' On any exception from DoWork, all data and labels are reset so no partial result can
            ' be shown or exported.
            If e.Error IsNot Nothing Then
                dtdata.Clear()
                dtexportprint.Clear()
                todatapresent = False
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                ItemChart.Visible = False
                AmountLabel.Text = "Amount : " & Defaults.CurrencySymbol & " " & "0.00"
                TaxLabel.Text = "Tax : " & Defaults.CurrencySymbol & " " & "0.00"
                TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & "0.00"
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Zero rows shows the "no records" image and zero totals. The grid and chart are still
            ' rebound below, to the empty data.
            If dtdata.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                AmountLabel.Text = "Amount : " & Defaults.CurrencySymbol & " " & "0.00"
                TaxLabel.Text = "Tax : " & Defaults.CurrencySymbol & " " & "0.00"
                TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & "0.00"
            Else
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = True
                Dim amount As Decimal = 0
                Dim tax As Decimal = 0
                Dim total As Decimal = 0
                ' SUM over an empty set returns DBNull, which IIf replaces with "0". For rows with
                ' amounts 700 and 300, amount is 1000 and the label shows "1,000.00".
                amount = IIf(IsDBNull(dtdata.Compute("SUM(Amount)", "")), "0", dtdata.Compute("SUM(Amount)", ""))
                AmountLabel.Text = "Amount : " & Defaults.CurrencySymbol & " " & amount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                tax = IIf(IsDBNull(dtdata.Compute("SUM(TaxAmount)", "")), "0", dtdata.Compute("SUM(TaxAmount)", ""))
                TaxLabel.Text = "Tax : " & Defaults.CurrencySymbol & " " & tax.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                ' The grand total is amount plus tax. With 1000 and 180 it is 1180, shown as
                ' "1,180.00" under en-IN grouping.
                total = amount + tax
                TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            ResultsGrid.RowTemplate.Height = 35
            ' The grid gets a copy, so its sorting changes only the copy's view.
            ' ResultsGrid_Sorted passes that sort back to dtdata for export.
            ResultsGrid.DataSource = dtdata.Copy()
            ResultsGrid.ClearSelection()
            ' The chart is redrawn from itemtotals, which DoWork has already rebuilt for this
            ' search.
            preparechart()
        End If
    End Sub

    ''' <summary>
    ''' Keeps rtype in step with the type selector. The next search reads it.
    ''' </summary>
    Private Sub TypeBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeBox.SelectedIndexChanged
        rtype = TypeBox.SelectedItem
    End Sub

    ''' <summary>
    ''' Refills the client pop-up with every name whose lower-case form contains the trimmed,
    ''' lower-cased text. Clearing the box hides the list.
    ''' </summary>
    Private Sub ClientTextBox_TextChanged(sender As Object, e As EventArgs) Handles ClientTextBox.TextChanged
        If Trim(ClientTextBox.Text).Count > 0 Then
            ClientList.Items.Clear()
            Dim s As String = Trim(ClientTextBox.Text).ToLower()
            For Each kvp As KeyValuePair(Of String, String) In dictclientnames
                If (kvp.Value.Contains(s)) Then
                    ClientList.Items.Add(kvp.Key)
                End If
            Next
            If ClientList.Items.Count > 0 Then
                ' Fewer than ten matches are sized at 20 pixels each, so 3 matches give 60. Ten or
                ' more are capped at 145 and the list scrolls.
                If ClientList.Items.Count < 10 Then
                    ClientList.Height = (20 * ClientList.Items.Count)
                Else
                    ClientList.Height = (20 * 7) + 5
                End If
                ' Set before the list is shown, so that focus moving from the text box into the
                ' list does not hide it.
                donotcheckformatch = True
                ClientList.Visible = True
            Else
                ClientList.Visible = False
            End If
        Else
            clearlistclients()
        End If
    End Sub

    ''' <summary>
    ''' Tab moves on to StaffBox and hides the list. Down and PageDown go to the first entry, Up and
    ''' PageUp to the last, and if the list is hidden they first fill it with every client.
    ''' </summary>
    Private Sub ClientTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            StaffBox.Focus()
            clearlistclients()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            ' When the list is already showing, only the selection and focus change. The flag
            ' keeps the text box's LostFocus from hiding the list.
            If ClientList.Visible = True Then
                ClientList.SelectedIndex = 0
                donotcheckformatch = True
                ClientList.Focus()
                e.Handled = True
            Else
                ' With no list showing, every client name is added, so the user can browse all
                ' clients from an empty box.
                For Each kvp As KeyValuePair(Of String, String) In dictclientnames
                    ClientList.Items.Add(kvp.Key)
                Next
                If ClientList.Items.Count > 0 Then
                    If ClientList.Items.Count < 10 Then
                        ClientList.Height = (20 * ClientList.Items.Count)
                    Else
                        ClientList.Height = (20 * 7) + 5
                    End If
                    ClientList.PerformLayout()
                    ClientList.Visible = True
                    ClientList.SelectedIndex = 0
                    donotcheckformatch = True
                    ClientList.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ClientList.Visible = True Then
                ClientList.SelectedIndex = ClientList.Items.Count - 1
                donotcheckformatch = True
                ClientList.Focus()
                e.Handled = True
            Else
                For Each kvp As KeyValuePair(Of String, String) In dictclientnames
                    ClientList.Items.Add(kvp.Key)
                Next
                If ClientList.Items.Count > 0 Then
                    If ClientList.Items.Count < 10 Then
                        ClientList.Height = (20 * ClientList.Items.Count)
                    Else
                        ClientList.Height = (20 * 7) + 5
                    End If
                    ClientList.PerformLayout()
                    ClientList.Visible = True
                    ClientList.SelectedIndex = ClientList.Items.Count - 1
                    donotcheckformatch = True
                    ClientList.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the client list and empties it, so the next fill starts from an empty list.
    ''' </summary>
    Private Sub clearlistclients()
        ClientList.Visible = False
        ClientList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the client box and moves on to StaffBox. Escape only
    ''' hides the list.
    ''' </summary>
    Private Sub ClientList_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ClientTextBox.Text = ClientList.SelectedItem
            StaffBox.Focus()
            clearlistclients()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            clearlistclients()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click copies the clicked name only when an entry is actually selected.
    ''' </summary>
    Private Sub ClientList_MouseClick(sender As Object, e As MouseEventArgs) Handles ClientList.MouseClick
        If ClientList.Items.Count > 0 And ClientList.SelectedIndex > -1 Then
            ClientTextBox.Text = ClientList.SelectedItem
            StaffBox.Focus()
            clearlistclients()
        End If
    End Sub

    ''' <summary>
    ''' Either uses up the one-shot flag set when the list opened, or hides the list when focus
    ''' leaves for anywhere else.
    ''' </summary>
    Private Sub ClientTextBox_LostFocus(sender As Object, e As EventArgs) Handles ClientTextBox.LostFocus
        If donotcheckformatch Then
            donotcheckformatch = False
            Exit Sub
        Else
            clearlistclients()
        End If
    End Sub

    ''' <summary>
    ''' Tab accepts the highlighted name. IsInputKey is set on Tab so the list's own KeyDown
    ''' processing also receives the key.
    ''' </summary>
    Private Sub ClientList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ClientTextBox.Text = ClientList.SelectedItem
            StaffBox.Focus()
            clearlistclients()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the list whenever it loses focus, for example after an entry is accepted.
    ''' </summary>
    Private Sub ClientList_LostFocus(sender As Object, e As EventArgs) Handles ClientList.LostFocus
        clearlistclients()
    End Sub

    ''' <summary>
    ''' Clicking empty form area hides the client list. A second handler for the same event hides
    ''' the item list.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        clearlistclients()
    End Sub

    ''' <summary>
    ''' Fills dictitems from the product lookup. As with clients, Add throws if two products share a
    ''' name.
    ''' </summary>
    Private Sub loaditems()
        adtitemsmain = BillingData.LoadLookupTable("product")
        If adtitemsmain.Rows.Count > 0 Then
            itemsavailable = True
        End If
        For Each drowsingle As DataRow In adtitemsmain.Rows
            dictitems.Add(drowsingle("ProductName").ToString, drowsingle("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Works like the client box but for products. BeginUpdate and EndUpdate hold off repaints
    ''' while a long list is filled, and no list is built when no products exist.
    ''' </summary>
    Private Sub ItemTextBox_TextChanged(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged
        If Trim(ItemTextBox.Text).Count > 0 Then
            ItemList.Items.Clear()
            If itemsavailable Then
                Dim s As String = Trim(ItemTextBox.Text).ToLower()
                ItemList.BeginUpdate()
                For Each kvp As KeyValuePair(Of String, String) In dictitems
                    If (kvp.Value.Contains(s)) Then
                        ItemList.Items.Add(kvp.Key)
                    End If
                Next
                ItemList.EndUpdate()
                If ItemList.Items.Count > 0 Then
                    ' Fewer than twenty matches take 20 pixels each; twenty or more are capped at
                    ' 245 pixels.
                    If ItemList.Items.Count < 20 Then
                        ItemList.Height = (20 * ItemList.Items.Count)
                    Else
                        ItemList.Height = (20 * 12) + 5
                    End If
                    ItemList.Visible = True
                    donotcheckformatchitems = True
                Else
                    ItemList.Visible = False
                End If
            End If
        Else
            clearlistitems()
        End If
    End Sub

    Private Sub clearlistitems()
        ItemList.Visible = False
        ItemList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Key handling matches the client box, but Tab moves on to ClientTextBox and the full list is
    ''' shown only if any products exist.
    ''' </summary>
    Private Sub ItemTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            ClientTextBox.Focus()
            clearlistitems()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            If ItemList.Visible = True Then
                ItemList.SelectedIndex = 0
                donotcheckformatchitems = True
                ItemList.Focus()
                e.Handled = True
            Else
                ' The list is made visible only when products exist. The loop below then leaves
                ' Items.Count at 0, and the selection step is skipped.
                If dictitems.Count > 0 Then
                    ItemList.Visible = True
                End If
                ItemList.BeginUpdate()
                For Each kvp As KeyValuePair(Of String, String) In dictitems
                    ItemList.Items.Add(kvp.Key)
                Next
                ItemList.EndUpdate()
                If ItemList.Items.Count > 0 Then
                    If ItemList.Items.Count < 20 Then
                        ItemList.Height = (20 * ItemList.Items.Count)
                    Else
                        ItemList.Height = (20 * 12) + 5
                    End If
                    ItemList.SelectedIndex = 0
                    donotcheckformatchitems = True
                    ItemList.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemList.Visible = True Then
                ItemList.SelectedIndex = ItemList.Items.Count - 1
                donotcheckformatchitems = True
                ItemList.Focus()
                e.Handled = True
            Else
                If dictitems.Count > 0 Then
                    ItemList.Visible = True
                End If
                ItemList.BeginUpdate()
                For Each kvp As KeyValuePair(Of String, String) In dictitems
                    ItemList.Items.Add(kvp.Key)
                Next
                ItemList.EndUpdate()
                If ItemList.Items.Count > 0 Then
                    If ItemList.Items.Count < 20 Then
                        ItemList.Height = (20 * ItemList.Items.Count)
                    Else
                        ItemList.Height = (20 * 12) + 5
                    End If
                    ItemList.SelectedIndex = ItemList.Items.Count - 1
                    donotcheckformatchitems = True
                    ItemList.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the chosen product name into ItemTextBox and moves on to the client box.
    ''' SearchButton_Click later resolves that name to an id.
    ''' </summary>
    Private Sub ItemList_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = ItemList.SelectedItem
            ClientTextBox.Focus()
            clearlistitems()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            clearlistitems()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts a clicked entry only when one is actually selected.
    ''' </summary>
    Private Sub ItemList_MouseClick(sender As Object, e As MouseEventArgs) Handles ItemList.MouseClick
        If ItemList.Items.Count > 0 And ItemList.SelectedIndex > -1 Then
            ItemTextBox.Text = ItemList.SelectedItem
            ClientTextBox.Focus()
            clearlistitems()
        End If
    End Sub

    ''' <summary>
    ''' Uses Leave where the client box uses LostFocus, with the same one-shot flag rule.
    ''' </summary>
    Private Sub ItemTextBox_Leave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        If donotcheckformatchitems Then
            donotcheckformatchitems = False
            Exit Sub
        Else
            clearlistitems()
        End If
    End Sub

    ''' <summary>
    ''' Tab accepts the highlighted product, in the same way as ClientList_PreviewKeyDown.
    ''' </summary>
    Private Sub ItemList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = ItemList.SelectedItem
            ClientTextBox.Focus()
            clearlistitems()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the item list when it loses focus.
    ''' </summary>
    Private Sub ItemList_LostFocus(sender As Object, e As EventArgs) Handles ItemList.LostFocus
        clearlistitems()
    End Sub

    ''' <summary>
    ''' Second handler for the form's click. It hides the item list, while the first hides the
    ''' client list.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_MouseClick_1(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        clearlistitems()
    End Sub

    ''' <summary>
    ''' Draws the ten items with the highest total quantity as labelled points, with all axes, grids
    ''' and tick marks hidden.
    ''' </summary>
    Private Sub preparechart()
        ItemChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisX.LineWidth = 0
        ItemChart.ChartAreas(0).AxisY.LineWidth = 0
        ItemChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ItemChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        ItemChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        ItemChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        ItemChart.Series("Series1").Points.Clear()
        Dim dt As New DataTable
        ' dt refers to the same table as itemtotals, not a copy, so the blank padding rows below
        ' go into itemtotals. DoWork clears that table before each rebuild.
        dt = itemtotals
        Dim ipoint As Integer = 0
        Dim irecordscount As Integer = dt.Rows.Count
        Dim idiff As Integer = 0
        If irecordscount <= 0 Then
            ItemChart.Visible = False
            Exit Sub
        Else
            ItemChart.Visible = True
            ' Fewer than ten items are padded with blank, zero rows up to ten. For 3 items, 7
            ' blank rows are added, so the chart always has ten slots.
            idiff = 10 - irecordscount
            If irecordscount < 10 Then
                Do Until irecordscount = 10
                    dt.Rows.Add("", 0)
                    irecordscount = irecordscount + 1
                Loop
            End If
        End If
        ' The rows are sorted by Total descending and cut to the first ten, keeping the largest
        ' quantities. They are then re-sorted ascending so the largest is added last.
        dt.DefaultView.Sort = "Total DESC"
        dt = dt.DefaultView.ToTable
        dt = dt.AsEnumerable.Take(10).CopyToDataTable
        dt.DefaultView.Sort = "Total ASC"
        dt = dt.DefaultView.ToTable
        Dim irow As Integer = 0
        For Each drowsingle8 As DataRow In dt.Rows
            If irow > 10 Then
                Exit For
            Else
                ItemChart.Series("Series1").Points.AddXY(0, Val(drowsingle8("Total")))
                ItemChart.Series("Series1").YValueMembers = Val(drowsingle8("Total"))
                ' Padding rows have an empty name, so their points get no label.
                If Not drowsingle8("ItemName").ToString = "" Then
                    ' Names longer than 25 characters are cut to the first 25, then "... :" and
                    ' the formatted total are added.
                    If drowsingle8("ItemName").ToString.Length > 25 Then
                        ItemChart.Series("Series1").Points(ipoint).Label = drowsingle8("ItemName").ToString.Substring(0, 25) & "... : " & AppUtilities.FormatAmount(Val(drowsingle8("Total")))
                    Else
                        ItemChart.Series("Series1").Points(ipoint).Label = drowsingle8("itemName").ToString & " : " & AppUtilities.FormatAmount(Val(drowsingle8("Total")))
                    End If
                End If
                ipoint = ipoint + 1
                irow = irow + 1
            End If
        Next
        ' Recomputes the axis ranges for the new points.
        ItemChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then runs the shared report path with the "EXPORT" action. Nothing
    ''' happens when export is turned off.
    ''' </summary>
    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If Not exportcancel Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                printexportdata("EXPORT")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation flow as the PDF button, but with the "PRINT" action.
    ''' </summary>
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If Not exportcancel Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                printexportdata("PRINT")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation flow, but with the "EMAIL" action.
    ''' </summary>
    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If Not exportcancel Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                printexportdata("EMAIL")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renders dtexportprint through the embedded local report and passes the result to
    ''' InvoicePrinter2.HandleReportAction, which carries out the print, export or email.
    ''' </summary>
    Private Sub printexportdata(ByVal action As String)
        ' dtdata and dtexportprint are rewritten by a running search, so no output is made until
        ' it ends.
        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Refreshes the export rows if a search or a sort marked them stale.
        preparedatatoexportprint()
        If dtexportprint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The header table fills the report's first dataset. The item rows fill the second.
            dtheader = BillingData.GetHeaderPrintData("")
            Dim LocalReportDetail As LocalReport = New LocalReport()
            Try
                ' The data source names "DataSet1" and "DataSet2" must match the dataset names
                ' defined in the embedded report.
                LocalReportDetail.DataSources.Add(New ReportDataSource("DataSet1", dtheader))
                LocalReportDetail.DataSources.Add(New ReportDataSource("DataSet2", dtexportprint))
                LocalReportDetail.ReportEmbeddedResource = "ZalvoVia.rptitemwisesalesreport.rdlc"
                Dim reportParameter1 As New ReportParameter("documentTitle", "ITEMWISE SALE REPORT")
                ' The period parameter shows the searched dates as dd-MM-yyyy, taken from the
                ' dates of the last search rather than the current pickers.
                Dim reportParameter2 As New ReportParameter("timePeriod", "From " & Format(dtestart, "dd-MM-yyyy") & " to " & Format(dtend, "dd-MM-yyyy"))
                Dim parameters() As ReportParameter = {reportParameter2, reportParameter1}
                LocalReportDetail.SetParameters(parameters)
                Dim folderPath As String = String.Empty
                ' The temporary folder is deleted with its contents and recreated on each call, so
                ' only the newest file remains there.
                folderPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                Else
                    Directory.Delete(folderPath, True)
                    Directory.CreateDirectory(folderPath)
                End If
                Dim date1 As String = Format(dtestart, "dd-MM-yyyy").Replace("-", "_")
                Dim date2 As String = Format(dtend, "dd-MM-yyyy").Replace("-", "_")
                ' The file name holds both dates in dd_MM_yyyy form with underscores in place of
                ' dashes.
                Dim filename As String = "Itemwise_Sales_" & date1 & "_to_" & date2 & ".pdf"
                filepath = folderPath & "\" & filename
                ' Returns a status string. Only "SUCCESS", "INVALID" and "FILE IN USE" show a
                ' message below, and success is announced only for exports.
                Dim ret As String = InvoicePrinter2.HandleReportAction(action, folderPath, filename, filepath, LocalReportDetail, "", "")
                LocalReportDetail.Dispose()
                Me.Cursor = Cursors.Default
                Select Case ret
                    Case "SUCCESS"
                        If action = "EXPORT" Then
                            MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Case "INVALID"
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case "FILE IN USE"
                        MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exports dtexportprint to an .xlsx file that the user names, then opens it with the program
    ''' associated with the file type.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If Not exportcancel Then
            If SearchWorker.IsBusy Then
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Like printexportdata, this rebuilds the export rows first and refuses to run while a
            ' search is in progress.
            preparedatatoexportprint()
            If dtexportprint.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                    Try
                        Dim spreadsheet As New ExcelPackage()
                        Dim worksheet As ExcelWorksheet = spreadsheet.Workbook.Worksheets.Add("Itemwise Sales")
                        ' Loads the table with its own column names as row 1. Those names are then
                        ' replaced with display headers.
                        worksheet.Cells("A1").LoadFromDataTable(dtexportprint, True)
                        worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                        worksheet.Column(1).Width = 10.0
                        worksheet.Column(2).Width = 40.0
                        worksheet.Column(3).Width = 20.0
                        worksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        worksheet.Column(4).Width = 20.0
                        worksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        worksheet.Column(5).Width = 20.0
                        worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        worksheet.Column(6).Width = 20.0
                        worksheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        worksheet.Column(7).Width = 20.0
                        worksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                        ' These headers replace the table's column names written by
                        ' LoadFromDataTable in row 1.
                        worksheet.Cells("A1").Value = "S.No."
                        worksheet.Cells("B1").Value = "Item"
                        worksheet.Cells("C1").Value = "Qty."
                        worksheet.Cells("D1").Value = "Amount"
                        worksheet.Cells("E1").Value = "Tax (%)"
                        worksheet.Cells("F1").Value = "Tax Amount"
                        worksheet.Cells("G1").Value = "Total Amount"
                        ' The range covers the whole first row up to the last sheet column, so the
                        ' header styling reaches past column G.
                        Dim modelTable As ExcelRange = worksheet.Cells("A1:XFD1")
                        modelTable.Style.Font.Bold = True
                        modelTable.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                        modelTable.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                        modelTable.Style.Fill.PatternType = ExcelFillStyle.Solid
                        modelTable.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                        Dim sfd As New SaveFileDialog()
                        Dim date1 As String = Format(dtestart, "dd-MM-yyyy").Replace("-", "_")
                        Dim date2 As String = Format(dtend, "dd-MM-yyyy").Replace("-", "_")
                        sfd.FileName = "Itemwise_Sales_" & date1 & "_to_" & date2
                        sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        sfd.FilterIndex = 1
                        ' The workbook is written only if the user confirms the dialog. Cancelling
                        ' still runs the dispose calls below.
                        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' File.Create makes or truncates the file and is closed at once.
                            ' WriteAllBytes then writes the workbook bytes over it.
                            Dim FI As System.IO.FileStream = System.IO.File.Create(sfd.FileName)
                            FI.Close()
                            System.IO.File.WriteAllBytes(sfd.FileName, spreadsheet.GetAsByteArray())
                            FI.Dispose()
                            Me.Cursor = Cursors.Default
                            ' Opens the saved workbook with the program associated with .xlsx
                            ' files.
                            Process.Start(sfd.FileName)
                        End If
                        Me.Cursor = Cursors.Default
                        modelTable.Dispose()
                        worksheet.Dispose()
                        spreadsheet.Dispose()
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies dtdata into dtexportprint as display text. It does this only when todatapresent is
    ''' set and then clears the flag, so repeated exports reuse the rows.
    ''' </summary>
    Private Sub preparedatatoexportprint()
        If todatapresent Then
            Dim count As Integer = 1
            Dim itemname As String = String.Empty
            Dim Qty As String = String.Empty
            Dim amount As String = String.Empty
            Dim tax As String = String.Empty
            Dim taxamount As String = String.Empty
            Dim totalline As String = String.Empty
            dtexportprint.Clear()
            ' Reads through DefaultView, so a sort passed back from the grid decides the export
            ' order. The serial numbers count from 1 in that order.
            For Each drow As DataRow In dtdata.DefaultView.ToTable.Rows
                itemname = drow("ItemName").ToString
                Qty = drow("Qty").ToString
                amount = drow("Amount").ToString
                tax = drow("Tax").ToString
                taxamount = drow("TaxAmount").ToString
                ' The line total is amount plus tax amount. For 700 and 126 it gives "826.00", and
                ' 123456.5 would give "1,23,456.50" under en-IN grouping.
                totalline = CDec(Val(amount) + Val(taxamount)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                dtexportprint.Rows.Add(count, itemname, Qty, amount, tax, taxamount, totalline)
                count = count + 1
            Next
            todatapresent = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's sort expression onto dtdata's view and marks the export table stale, so
    ''' the next export follows the on-screen order.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        dtdata.DefaultView.Sort = DirectCast(ResultsGrid.DataSource, DataTable).DefaultView.Sort
        todatapresent = True
    End Sub

    ''' <summary>
    ''' Sets both pickers to today and searches. SearchButton_Click copies the pickers into dtestart
    ''' and dtend.
    ''' </summary>
    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        clearlistclients()
        FromPicker.Value = Now
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets both pickers to yesterday, so the search covers that single day.
    ''' </summary>
    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        clearlistclients()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Searches from seven days ago up to today.
    ''' </summary>
    Private Sub Last7DaysLabel_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        clearlistclients()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Searches from thirty days ago up to today, the same window used at load and on reset.
    ''' </summary>
    Private Sub Last30DaysLabel_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        clearlistclients()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' In admin mode without the "report.export" role, the handler turns off export and printing,
    ''' limits the grid to single-cell selection and blocks clipboard copying. Tooltips on the four
    ''' buttons explain that they are unavailable.
    ''' </summary>
    Private Sub ItemwiseSalesReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                exportcancel = True
                TipHelper.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                TipHelper.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                TipHelper.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                TipHelper.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

End Class
