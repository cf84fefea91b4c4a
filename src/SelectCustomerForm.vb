' Shows a pick-a-customer dialog for ten calling forms. A caller sets a flag and a search text on
' its My.Forms default instance before opening it. On load, every raised flag fills the grid with
' non-deleted clients whose FullName starts with that caller's text. Double-click or Enter passes
' the chosen row's hidden ClientId to each caller whose flag is still raised, lowers that flag and
' closes. Closing lowers any flag still raised, so a cancelled pick leaves no caller waiting.
Imports System.Data.SqlServerCe

Public Class SelectCustomerForm

    Dim cnfString As String

    Public Sub New()

        ' The connection string is read once and reused by every search this form runs.
        cnfString = BillingData.GetConnectionString()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub frmSelectCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the application's own icon so the dialog matches the main window.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        CustomerGrid.RowTemplate.Height = 30

        ' Each raised flag reloads the grid with its own text, so if two flags were left raised,
        ' the last search in this order is the one shown.
        If My.Forms.DeliveryNoteForm.SearchAddClient Then
            LoadDatagridView(My.Forms.DeliveryNoteForm.SearchName)
        End If

        If My.Forms.QuotationForm.isItemSearchFromTvc Then
            LoadDatagridView(My.Forms.QuotationForm.PendingClientName)
        End If

        If My.Forms.ProformaInvoiceForm.ClientSearch Then
            LoadDatagridView(My.Forms.ProformaInvoiceForm.ClientSearchString)
        End If

        If My.Forms.InvoiceForm2._includeCancelled Then
            LoadDatagridView(My.Forms.InvoiceForm2._documentType)
        End If

        If My.Forms.InvoiceForm._isPaid Then
            LoadDatagridView(My.Forms.InvoiceForm._invoiceType)
        End If

        If My.Forms.BillingForm2.IsClientSearch Then
            LoadDatagridView(My.Forms.BillingForm2.ClientSearchText)
        End If

        If My.Forms.ClientPaymentForm._multipleClientsFound Then
            LoadDatagridView(My.Forms.ClientPaymentForm._clientSearchText)
        End If

        If My.Forms.BillingForm3.IsDineIn Then
            LoadDatagridView(My.Forms.BillingForm3.ClientMobile)
        End If

        If My.Forms.CreditNoteForm.IsGuestSale Then
            LoadDatagridView(My.Forms.CreditNoteForm.ProductDescription)
        End If

        If My.Forms.SaleOrderForm.ShowPicker Then
            LoadDatagridView(My.Forms.SaleOrderForm.SearchName)
        End If

    End Sub

    Private Sub LoadDatagridView(SearchWord As String)
        Dim str As String = String.Empty
        ' Deleted = 0 leaves out soft-deleted clients, and Id Desc puts the most recently added
        ' first. ClientId is selected last so it lands at column index 5, which is hidden below
        ' and read back when a row is picked. An empty search text becomes "%" and lists every
        ' non-deleted client.
        str = "SELECT FullName, Address, State, City, MobileNo, ClientId from ClientRegister where Deleted = 0 and FullName like @SearchWord Order By Id Desc"

        ' Fill opens and closes the connection itself. The Using blocks release the command and
        ' connection even if the query throws.
        Dim dt = New DataTable()

        Using conn As New SqlCeConnection(cnfString)
            Using cmd As New SqlCeCommand(str, conn)
                ' The parameter keeps the search text out of the SQL. A trailing % gives the same
                ' prefix match the callers count with, so "Son%" lists "Sonia" but not "Jackson".
                cmd.Parameters.AddWithValue("@SearchWord", SearchWord + "%")
                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(dt)
                End Using
            End Using
        End Using

        ' Binding auto-generates the grid columns in SELECT order, which is what makes index 5 the
        ' ClientId column.
        CustomerGrid.DataSource = dt
        ' No row is highlighted after loading, so a row is only picked by a deliberate user
        ' action.
        CustomerGrid.ClearSelection()
        CustomerGrid.Focus()
        ' ClientId stays in the bound data for the pick handlers but is not shown to the user.
        CustomerGrid.Columns(5).Visible = False
    End Sub

    Private Sub CustomerGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles CustomerGrid.CellDoubleClick
        ' RowIndex is -1 when the header is double-clicked, which must not count as a pick.
        If e.RowIndex >= 0 Then
            ' Every raised flag receives the chosen id, and each flag is lowered right after its
            ' caller loads the client. This way the Closing handler below finds nothing left to
            ' reset.
            If My.Forms.DeliveryNoteForm.SearchAddClient Then
                My.Forms.DeliveryNoteForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.DeliveryNoteForm.SearchAddClient = False
            End If

            If My.Forms.QuotationForm.isItemSearchFromTvc Then
                My.Forms.QuotationForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.QuotationForm.isItemSearchFromTvc = False
            End If

            If My.Forms.InvoiceForm2._includeCancelled Then
                My.Forms.InvoiceForm2.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.InvoiceForm2._includeCancelled = False
            End If

            If My.Forms.ProformaInvoiceForm.ClientSearch Then
                My.Forms.ProformaInvoiceForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.ProformaInvoiceForm.ClientSearch = False
            End If

            If My.Forms.BillingForm2.IsClientSearch Then
                My.Forms.BillingForm2.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.BillingForm2.IsClientSearch = False
            End If

            If My.Forms.BillingForm3.IsDineIn Then
                My.Forms.BillingForm3.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.BillingForm3.IsDineIn = False
            End If

            If My.Forms.ClientPaymentForm._multipleClientsFound Then
                ' ClientPaymentForm takes the id through SelectClientById rather than
                ' LoadClientById like the other callers.
                My.Forms.ClientPaymentForm.SelectClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.ClientPaymentForm._multipleClientsFound = False
            End If

            If My.Forms.CreditNoteForm.IsGuestSale Then
                My.Forms.CreditNoteForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.CreditNoteForm.IsGuestSale = False
            End If

            If My.Forms.InvoiceForm._isPaid Then
                My.Forms.InvoiceForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.InvoiceForm._isPaid = False
            End If

            If My.Forms.SaleOrderForm.ShowPicker Then
                My.Forms.SaleOrderForm.LoadClientById(CustomerGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                My.Forms.SaleOrderForm.ShowPicker = False
            End If

            ' Closing here still raises Closing, but all flags that were acted on are already
            ' false by then.
            Me.Close()
        End If
    End Sub

    Private Sub CustomerGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles CustomerGrid.KeyDown
        ' CurrentCell is Nothing when the grid has no rows, so Enter on an empty result does
        ' nothing. The branches below match the double-click handler but read the row from the
        ' current cell.
        If e.KeyCode = Keys.Enter AndAlso CustomerGrid.CurrentCell IsNot Nothing Then
            If My.Forms.DeliveryNoteForm.SearchAddClient Then
                My.Forms.DeliveryNoteForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.DeliveryNoteForm.SearchAddClient = False
            End If

            If My.Forms.QuotationForm.isItemSearchFromTvc Then
                My.Forms.QuotationForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.QuotationForm.isItemSearchFromTvc = False
            End If

            If My.Forms.ProformaInvoiceForm.ClientSearch Then
                My.Forms.ProformaInvoiceForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.ProformaInvoiceForm.ClientSearch = False
            End If

            If My.Forms.InvoiceForm2._includeCancelled Then
                My.Forms.InvoiceForm2.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.InvoiceForm2._includeCancelled = False
            End If

            If My.Forms.BillingForm2.IsClientSearch Then
                My.Forms.BillingForm2.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.BillingForm2.IsClientSearch = False
            End If

            If My.Forms.BillingForm3.IsDineIn Then
                My.Forms.BillingForm3.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.BillingForm3.IsDineIn = False
            End If

            If My.Forms.ClientPaymentForm._multipleClientsFound Then
                My.Forms.ClientPaymentForm.SelectClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.ClientPaymentForm._multipleClientsFound = False
            End If

            If My.Forms.CreditNoteForm.IsGuestSale Then
                My.Forms.CreditNoteForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.CreditNoteForm.IsGuestSale = False
            End If

            If My.Forms.InvoiceForm._isPaid Then
                My.Forms.InvoiceForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.InvoiceForm._isPaid = False
            End If

            If My.Forms.SaleOrderForm.ShowPicker Then
                My.Forms.SaleOrderForm.LoadClientById(CustomerGrid.Rows(CustomerGrid.CurrentCell.RowIndex).Cells(5).Value.ToString())
                My.Forms.SaleOrderForm.ShowPicker = False
            End If

            ' Marking the key handled stops the grid's own Enter behaviour from moving to the next
            ' row before the form closes.
            e.Handled = True

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including Escape and the window's close button. Any flag still raised
    ''' means the user left without picking, so it is lowered to keep that caller from treating a
    ''' later open as its pending search.
    ''' </summary>
    Private Sub frmselectclient_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If My.Forms.QuotationForm.isItemSearchFromTvc Then
            My.Forms.QuotationForm.isItemSearchFromTvc = False
        End If

        If My.Forms.ProformaInvoiceForm.ClientSearch Then
            My.Forms.ProformaInvoiceForm.ClientSearch = False
        End If

        If My.Forms.InvoiceForm2._includeCancelled Then
            My.Forms.InvoiceForm2._includeCancelled = False
        End If

        If My.Forms.BillingForm2.IsClientSearch Then
            My.Forms.BillingForm2.IsClientSearch = False
        End If

        If My.Forms.BillingForm3.IsDineIn Then
            My.Forms.BillingForm3.IsDineIn = False
        End If

        If My.Forms.ClientPaymentForm._multipleClientsFound Then
            My.Forms.ClientPaymentForm._multipleClientsFound = False
        End If

        If My.Forms.DeliveryNoteForm.SearchAddClient Then
            My.Forms.DeliveryNoteForm.SearchAddClient = False
        End If

        If My.Forms.CreditNoteForm.IsGuestSale Then
            My.Forms.CreditNoteForm.IsGuestSale = False
        End If

        If My.Forms.InvoiceForm._isPaid Then
            My.Forms.InvoiceForm._isPaid = False
        End If

        If My.Forms.SaleOrderForm.ShowPicker Then
            My.Forms.SaleOrderForm.ShowPicker = False
        End If
    End Sub

    ''' <summary>
    ''' Escape cancels the pick, and no id is sent. The Closing handler then lowers whatever flag
    ''' opened the dialog.
    ''' </summary>
    Private Sub frmselectclient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
