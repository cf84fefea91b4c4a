Imports System.Data.SqlServerCe

''' <summary>
''' Picker dialog for the calling screens' customer selection. A caller sets its own
''' SelectingCustomer flag and CustomerSearchText before showing this form, and the flag is cleared
''' on every way out.
''' </summary>
Public Class SelectCustomerForm

    Dim cnfString As String

    Public Sub New()

        ' The connection string is read once here. Each search opens and disposes its own
        ' connection.
        cnfString = BillingData.GetConnectionString()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub frmSelectCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This replaces the designer's resource icon with the icon associated with the running
        ' executable.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Rows take their height from the template when they are created, so this must run before
        ' LoadDatagridView binds data.
        CustomerGrid.RowTemplate.Height = 30

        ' Each flagged caller triggers a load with its own search text. If more than one is
        ' flagged, the later load replaces the grid, so the last flagged caller in this order
        ' decides the rows shown.
        If AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.DeliveryNoteBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.QuotationBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.QuotationBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.ProformaInvoiceBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.InvoiceBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.InvoiceBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.InvoiceProBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.InvoiceProBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.GridContext.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.GridContext.CustomerSearchText)
        End If

        If AppContext.AppContext.ReceiptBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.ReceiptBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.MainScreen.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.MainScreen.CustomerSearchText)
        End If

        If AppContext.AppContext.CreditNoteBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.CreditNoteBuilder.CustomerSearchText)
        End If

        If AppContext.AppContext.SaleOrderBuilder.SelectingCustomer Then
            LoadDatagridView(AppContext.AppContext.SaleOrderBuilder.CustomerSearchText)
        End If

    End Sub

    Private Sub LoadDatagridView(SearchWord As String)
        Dim str As String = String.Empty
        ' Deleted = 0 hides soft-deleted customers. Id Desc lists the highest Id first. Id is used
        ' only for ordering, and ClientId is the value handed back to callers.
        str = "SELECT FullName, Address, State, City, MobileNo, ClientId from ClientRegister where Deleted = 0 and FullName like @SearchWord Order By Id Desc"

        Dim dt = New DataTable()

        Using conn As New SqlCeConnection(cnfString)
            Using cmd As New SqlCeCommand(str, conn)
                ' The parameter keeps the search text out of the SQL. Only a leading % is added,
                ' so the pattern matches names that end with the text. For example, "%son" matches
                ' "Jackson" but not "Sonia".
                cmd.Parameters.AddWithValue("@SearchWord", "%" + SearchWord)
                Using sda As New SqlCeDataAdapter(cmd)
                    ' Fill opens the closed connection itself and closes it again when done.
                    sda.Fill(dt)
                End Using
            End Using
        End Using

        CustomerGrid.DataSource = dt
        ' No row starts highlighted. The grid may still hold a current cell, which is what Enter
        ' acts on.
        CustomerGrid.ClearSelection()
        ' Focus goes to the grid so arrow keys and Enter work without a click.
        CustomerGrid.Focus()
        ' The five designer columns bind by DataPropertyName. ClientId has no designer column, so
        ' it is generated after them at index 5. Every handler reads the id from Cells(5), so
        ' adding a designer column shifts this index.
        CustomerGrid.Columns(5).Visible = False
    End Sub

    Private Sub CustomerGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles CustomerGrid.CellDoubleClick
        ' A RowIndex of -1 is the column header. Without this check, double-clicking a header
        ' would index Rows(-1).
        If e.RowIndex >= 0 Then
            ' The id is passed before the flag is cleared. A caller whose flag is already false is
            ' skipped, so it never receives the id.
            If AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer Then
                AppContext.AppContext.DeliveryNoteBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.QuotationBuilder.SelectingCustomer Then
                AppContext.AppContext.QuotationBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.QuotationBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.InvoiceBuilder.SelectingCustomer Then
                AppContext.AppContext.InvoiceBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.InvoiceBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer Then
                AppContext.AppContext.ProformaInvoiceBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.GridContext.SelectingCustomer Then
                AppContext.AppContext.GridContext.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.GridContext.SelectingCustomer = False
            End If

            If AppContext.AppContext.MainScreen.SelectingCustomer Then
                AppContext.AppContext.MainScreen.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.MainScreen.SelectingCustomer = False
            End If

            If AppContext.AppContext.ReceiptBuilder.SelectingCustomer Then
                AppContext.AppContext.ReceiptBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.ReceiptBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.CreditNoteBuilder.SelectingCustomer Then
                AppContext.AppContext.CreditNoteBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.CreditNoteBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.InvoiceProBuilder.SelectingCustomer Then
                AppContext.AppContext.InvoiceProBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.InvoiceProBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.SaleOrderBuilder.SelectingCustomer Then
                AppContext.AppContext.SaleOrderBuilder.LoadCustomer(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.SaleOrderBuilder.SelectingCustomer = False
            End If

            ' Closing also runs the Closing handler, which clears any flags still set.
            Me.Close()
        End If
    End Sub

    Private Sub CustomerGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles CustomerGrid.KeyDown
        ' CurrentCell is Nothing when the search returned no rows, so Enter then does nothing.
        If e.KeyCode = Keys.Enter AndAlso CustomerGrid.CurrentCell IsNot Nothing Then
            If AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer Then
                AppContext.AppContext.DeliveryNoteBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.QuotationBuilder.SelectingCustomer Then
                AppContext.AppContext.QuotationBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.QuotationBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer Then
                AppContext.AppContext.ProformaInvoiceBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.InvoiceBuilder.SelectingCustomer Then
                AppContext.AppContext.InvoiceBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.InvoiceBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.GridContext.SelectingCustomer Then
                AppContext.AppContext.GridContext.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.GridContext.SelectingCustomer = False
            End If

            If AppContext.AppContext.MainScreen.SelectingCustomer Then
                AppContext.AppContext.MainScreen.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.MainScreen.SelectingCustomer = False
            End If

            If AppContext.AppContext.ReceiptBuilder.SelectingCustomer Then
                AppContext.AppContext.ReceiptBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.ReceiptBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.CreditNoteBuilder.SelectingCustomer Then
                AppContext.AppContext.CreditNoteBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.CreditNoteBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.InvoiceProBuilder.SelectingCustomer Then
                AppContext.AppContext.InvoiceProBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.InvoiceProBuilder.SelectingCustomer = False
            End If

            If AppContext.AppContext.SaleOrderBuilder.SelectingCustomer Then
                AppContext.AppContext.SaleOrderBuilder.LoadCustomer(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                AppContext.AppContext.SaleOrderBuilder.SelectingCustomer = False
            End If

            e.Handled = True

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This runs for every close, including after a pick, Escape and the title-bar button. It
    ''' ensures no caller stays flagged, because a flagged caller would be searched for and handed
    ''' the id the next time this dialog opens.
    ''' </summary>
    Private Sub frmselectclient_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If AppContext.AppContext.QuotationBuilder.SelectingCustomer Then
            AppContext.AppContext.QuotationBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer Then
            AppContext.AppContext.ProformaInvoiceBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.InvoiceBuilder.SelectingCustomer Then
            AppContext.AppContext.InvoiceBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.GridContext.SelectingCustomer Then
            AppContext.AppContext.GridContext.SelectingCustomer = False
        End If

        If AppContext.AppContext.MainScreen.SelectingCustomer Then
            AppContext.AppContext.MainScreen.SelectingCustomer = False
        End If

        If AppContext.AppContext.ReceiptBuilder.SelectingCustomer Then
            AppContext.AppContext.ReceiptBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer Then
            AppContext.AppContext.DeliveryNoteBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.CreditNoteBuilder.SelectingCustomer Then
            AppContext.AppContext.CreditNoteBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.InvoiceProBuilder.SelectingCustomer Then
            AppContext.AppContext.InvoiceProBuilder.SelectingCustomer = False
        End If

        If AppContext.AppContext.SaleOrderBuilder.SelectingCustomer Then
            AppContext.AppContext.SaleOrderBuilder.SelectingCustomer = False
        End If
    End Sub

    Private Sub frmselectclient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
