' Shows, in a two-column grid, where one serial number was last recorded: its product, then the
' newest purchase, purchase return, stock adjustment credit, stock adjustment debit and sale that
' mention it. The load handler runs only when the dashboard form has set its document type to
' "Dashboard Search" and supplied a document number. It clears both values and closes the form
' otherwise. DataTableStructure must run before populatingSerialInfo, which adds two-value rows to
' the shared DataTable and binds it to ResultGrid. Every query goes through the one connection
' field, which is opened once per lookup and closed in a Finally block.
Imports System.Data.SqlServerCe

Public Class SerialSearchForm

#Region " Class level variables "

    ''' <summary>
    ''' The connection string is read when the form instance is created. The connection itself stays
    ''' closed until populatingSerialInfo opens it.
    ''' </summary>
    Private strSQLConnectionString As String = BillingData.GetConnectionString()
    Private myConnection As SqlCeConnection = New SqlCeConnection(strSQLConnectionString)

    Private strSerialNo As String = String.Empty
    ''' <summary>
    ''' Holds the Type/Value rows shown in ResultGrid. Its columns are added by DataTableStructure,
    ''' so that routine must run before any row is added.
    ''' </summary>
    Private dtbl As New DataTable

#End Region

#Region " Form load "

    Private Sub frmSerialInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'setting form title..
        Select Case Defaults.SerialLabel
            ' Any SerialLabel value other than these three gives the default "Serial Number
            ' Information" title.
            Case "Part No"
                Me.Text = "Part Number Information"
            Case "Barcode"
                Me.Text = "Barcode Information"
            Case "Batch No"
                Me.Text = "Batch Number Information"
            Case Else
                Me.Text = "Serial Number Information"
        End Select

        ' The form only does work when opened from a dashboard search. Any other way of opening it
        ' closes it during Load.
        If My.Forms.DashboardForm.DocumentType = "Dashboard Search" Then

            ' Clearing the flag consumes the request, so a later open of this form without a new
            ' dashboard search closes at once.
            My.Forms.DashboardForm.DocumentType = String.Empty

            If My.Forms.DashboardForm.DocumentNumber <> "" Then
                'assigning selected serial no to string..
                strSerialNo = My.Forms.DashboardForm.DocumentNumber
                ' The number is also cleared after being copied, so it cannot be reused by the
                ' next open.
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                'creating the datatable..
                DataTableStructure()
                'populating serial no. info..
                populatingSerialInfo()
            Else
                ' A dashboard search with an empty document number has nothing to look up, so the
                ' form closes.
                Me.Close()
            End If

        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region " Routine for creating datatable structure "

    ''' <summary>
    ''' The rows are added as object arrays {type, value}, which map to these two columns by
    ''' position, so the column order matters.
    ''' </summary>
    Private Sub DataTableStructure()

        dtbl.Columns.Add("Type", GetType(String))
        dtbl.Columns.Add("Value", GetType(String))

    End Sub

#End Region

#Region " Routine for populating serial no. info "

    ''' <summary>
    ''' For each kind of event it runs two queries: first the newest link row for the serial
    ''' (highest ID), then the header record that row points to. From the header it builds a text
    ''' and adds a grid row only when that text is non-empty. The form closes early without showing
    ''' anything when the serial is unknown, has no product, or belongs to a product without serial
    ''' tracking.
    ''' </summary>
    Private Sub populatingSerialInfo()

        Dim ProdId As String = String.Empty
        Dim ProdName As String = String.Empty
        Dim strPurchaseInfo As String = String.Empty 'purchase info..
        Dim strPurchaseReturnInfo As String = String.Empty 'purchase return info..
        Dim strStockCreditInfo As String = String.Empty 'stock credit info..
        Dim strStockDebitInfo As String = String.Empty 'stock debit info..
        Dim strSoldInfo As String = String.Empty 'sold info..
        ' Stays False when SerialTracking is NULL, which makes the method close the form below.
        Dim strSerialTracking As Boolean = False

        Dim Strsql As String
        Dim cmd As SqlCeCommand
        Dim dr As SqlCeDataReader

        'opening the sql connection..
        myConnection.Open()
        ' Every Exit Sub path inside closes the connection itself, and the Finally closes it again
        ' on every exit, including exceptions.
        Try


        'serial no. details..
        Strsql = "Select Top 1 S.ProductId, P.ProductName, P.SerialTracking from StockSerials S, ProductMaster P where P.Id = S.ProductId and S.SerialNo = @SerialNo and S.Deleted = 0"
        ' Joins the serial to its product and ignores serial rows marked deleted. Top 1 keeps only
        ' a single matching row.
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        dr = cmd.ExecuteReader
        If dr.Read Then

            ' A serial row without a product id gives nothing to show, so the reader, the
            ' connection and the form are all closed.
            If dr.Item("ProductId") IsNot DBNull.Value Then
                ProdId = dr.Item("ProductId").ToString
            Else
                dr.Close()
                myConnection.Close()
                Me.Close()
                Exit Sub
            End If

            'getting product name..
            If dr.Item("ProductName") IsNot DBNull.Value Then
                ProdName = dr.Item("ProductName").ToString
            End If

            If dr.Item("SerialTracking") IsNot DBNull.Value Then
                ' CBool converts the stored bit value. Only a true value allows the lookup to
                ' continue.
                If CBool(dr.Item("SerialTracking")) Then
                    strSerialTracking = True
                Else
                    strSerialTracking = False
                End If
            End If

        Else
            ' No undeleted StockSerials row matches this serial, so the form closes without
            ' showing anything.
            dr.Close()
            myConnection.Close()
            Me.Close()
            Exit Sub
        End If
        dr.Close()

        ' Products not tracked by serial are never shown. The form closes even though the serial
        ' row exists.
        If strSerialTracking = False Then
            myConnection.Close()
            Me.Close()
            Exit Sub
        End If

        ' The Product row is always added first, so it heads the grid whenever the grid is shown.
        dtbl.Rows.Add(New Object() {"Product", ProdName})

        'fetching serial no. info of purchase..
        Dim strPurchaseId As String = String.Empty
        ' ORDER BY ID DESC with Top 1 picks the most recent PURCHASE entry for this serial. Its
        ' AccountId is matched against ProductPurchases.Id below.
        Strsql = "Select Top 1 AccountId from StockSerials where SerialNo = @SerialNo and Deleted = 0 and AccountType = @AccountType ORDER BY ID DESC"
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        cmd.Parameters.AddWithValue("AccountType", "PURCHASE")
        dr = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("AccountId") IsNot DBNull.Value Then
                strPurchaseId = dr.Item("AccountId").ToString
            End If
        End If
        dr.Close()

        ' With no purchase entry, the header query is skipped and no Purchase row appears.
        If strPurchaseId <> String.Empty Then
            ' If the purchase is deleted or has no matching supplier, the join returns no row and
            ' strPurchaseInfo stays empty.
            Strsql = "Select P.PurchaseId, S.CompanyName, P.PurchaseDate from ProductPurchases P, SupplierRegister S where P.SupplierId = S.Id and P.Deleted = 0 and P.Id = @Id"
            cmd = New SqlCeCommand(Strsql, myConnection)
            cmd.Parameters.AddWithValue("Id", strPurchaseId)
            dr = cmd.ExecuteReader
            If dr.Read Then


                If dr.Item("CompanyName") IsNot DBNull.Value Then
                    strPurchaseInfo = "From " & dr.Item("CompanyName").ToString
                End If

                ' Each non-null field is either appended to the existing text or starts it with
                ' its own prefix. For example, company X, a date and id 12 give "From X on
                ' dd-MM-yyyy (Purchase ID : 12)".
                If dr.Item("PurchaseDate") IsNot DBNull.Value Then
                    If strPurchaseInfo = String.Empty Then
                        strPurchaseInfo = "Purchased on " & Format(CDate(dr.Item("PurchaseDate")), "dd-MM-yyyy")
                    Else
                        strPurchaseInfo = strPurchaseInfo & " on " & Format(CDate(dr.Item("PurchaseDate")), "dd-MM-yyyy")
                    End If
                End If

                ' If only PurchaseId 12 is non-null, the whole text is "Purchase ID : 12".
                If dr.Item("PurchaseId") IsNot DBNull.Value Then

                    If strPurchaseInfo = String.Empty Then
                        strPurchaseInfo = "Purchase ID : " & dr.Item("PurchaseId").ToString
                    Else
                        strPurchaseInfo = strPurchaseInfo & " (Purchase ID : " & dr.Item("PurchaseId").ToString & ")"
                    End If

                End If

            End If
            dr.Close()
        End If

        If strPurchaseInfo <> String.Empty Then
            dtbl.Rows.Add(New Object() {"Purchase", strPurchaseInfo})
        End If

        'fetching serial no. info of purchase returns..
        Dim strReturnId As String = String.Empty
        ' Same pattern as the purchase lookup, but for the newest "PURCHASE RETURNS" entry. Its
        ' AccountId is matched against ProductPurchaseReturns.Id.
        Strsql = "Select Top 1 AccountId from StockSerials where SerialNo = @SerialNo and Deleted = 0 and AccountType = @AccountType ORDER BY ID DESC"
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        cmd.Parameters.AddWithValue("AccountType", "PURCHASE RETURNS")
        dr = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("AccountId") IsNot DBNull.Value Then
                strReturnId = dr.Item("AccountId").ToString
            End If
        End If
        dr.Close()

        If strReturnId <> String.Empty Then
            ' A deleted return, or one with no matching supplier, yields no row, so no Purchase
            ' Return row is added.
            Strsql = "Select P.ReturnId, S.CompanyName, P.ReturnDate from ProductPurchaseReturns P, SupplierRegister S where P.SupplierId = S.Id and P.Deleted = 0 and P.Id = @Id"
            cmd = New SqlCeCommand(Strsql, myConnection)
            cmd.Parameters.AddWithValue("Id", strReturnId)
            dr = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("CompanyName") IsNot DBNull.Value Then
                    strPurchaseReturnInfo = "From " & dr.Item("CompanyName").ToString
                End If

                If dr.Item("ReturnDate") IsNot DBNull.Value Then
                    If strPurchaseReturnInfo = String.Empty Then
                        strPurchaseReturnInfo = "Purchase Return on " & Format(CDate(dr.Item("ReturnDate")), "dd-MM-yyyy")
                    Else
                        strPurchaseReturnInfo = strPurchaseReturnInfo & " on " & Format(CDate(dr.Item("ReturnDate")), "dd-MM-yyyy")
                    End If
                End If

                ' On its own the id reads "Return ID : n". After other parts it is appended as "
                ' (Purchase Return ID : n)".
                If dr.Item("ReturnId") IsNot DBNull.Value Then
                    If strPurchaseReturnInfo = String.Empty Then
                        strPurchaseReturnInfo = "Return ID : " & dr.Item("ReturnId").ToString
                    Else
                        strPurchaseReturnInfo = strPurchaseReturnInfo & " (Purchase Return ID : " & dr.Item("ReturnId").ToString & ")"
                    End If
                End If
            End If
            dr.Close()
        End If

        If strPurchaseReturnInfo <> String.Empty Then
            dtbl.Rows.Add(New Object() {"Purchase Return", strPurchaseReturnInfo})
        End If

        'fetching serial no. info of stock adjustment credit..
        Dim strCreditId As String = String.Empty
        ' The newest "STOCK ADJUSTMENT CREDIT" entry. Its AccountId is matched against
        ' StockAdjustments.Id.
        Strsql = "Select Top 1 AccountId from StockSerials where SerialNo = @SerialNo and Deleted = 0 and AccountType = @AccountType ORDER BY ID DESC"
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        cmd.Parameters.AddWithValue("AccountType", "STOCK ADJUSTMENT CREDIT")
        dr = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("AccountId") IsNot DBNull.Value Then
                strCreditId = dr.Item("AccountId").ToString
            End If
        End If
        dr.Close()

        If strCreditId <> String.Empty Then
            ' Only the reason and date are read. A deleted adjustment yields no row and no grid
            ' entry.
            Strsql = "Select AdjustReason, TranDate from StockAdjustments where Id = @Id and Deleted = 0"
            cmd = New SqlCeCommand(Strsql, myConnection)
            cmd.Parameters.AddWithValue("Id", strCreditId)
            dr = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("AdjustReason") IsNot DBNull.Value Then
                    strStockCreditInfo = dr.Item("AdjustReason").ToString
                End If

                ' A reason of "Damaged" with a date gives "Damaged on dd-MM-yyyy". With no reason,
                ' the text becomes "Credited on dd-MM-yyyy".
                If dr.Item("TranDate") IsNot DBNull.Value Then
                    If strStockCreditInfo = String.Empty Then
                        strStockCreditInfo = "Credited on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    Else
                        strStockCreditInfo = strStockCreditInfo & " on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    End If
                End If

            End If
            dr.Close()
        End If

        If strStockCreditInfo <> String.Empty Then
            dtbl.Rows.Add(New Object() {"Stock Adjustment (Cr)", strStockCreditInfo})
        End If

        'fetching serial no. info of stock adjustment debit..
        Dim strDebitId As String = String.Empty
        ' Debit counterpart of the credit lookup, using the same StockAdjustments table. With no
        ' reason, the text starts with "Debited on".
        Strsql = "Select Top 1 AccountId from StockSerials where SerialNo = @SerialNo and Deleted = 0 and AccountType = @AccountType ORDER BY ID DESC"
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        cmd.Parameters.AddWithValue("AccountType", "STOCK ADJUSTMENT DEBIT")
        dr = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("AccountId") IsNot DBNull.Value Then
                strDebitId = dr.Item("AccountId").ToString
            End If
        End If
        dr.Close()

        If strDebitId <> String.Empty Then
            Strsql = "Select AdjustReason, TranDate from StockAdjustments where Id = @Id and Deleted = 0"
            cmd = New SqlCeCommand(Strsql, myConnection)
            cmd.Parameters.AddWithValue("Id", strDebitId)
            dr = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("AdjustReason") IsNot DBNull.Value Then
                    strStockDebitInfo = dr.Item("AdjustReason").ToString
                End If

                If dr.Item("TranDate") IsNot DBNull.Value Then
                    If strStockDebitInfo = String.Empty Then
                        strStockDebitInfo = "Debited on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    Else
                        strStockDebitInfo = strStockDebitInfo & " on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    End If
                End If

            End If
            dr.Close()
        End If

        If strStockDebitInfo <> String.Empty Then
            dtbl.Rows.Add(New Object() {"Stock Adjustment (Dr)", strStockDebitInfo})
        End If

        'fetching serial no. info of sale invoice..
        Dim strInvoiceId As String = String.Empty
        ' Sales are found through SaleInvoiceParticulars rather than StockSerials. InvTranId from
        ' the newest undeleted line is matched against SaleInvoices.Id.
        Strsql = "Select Top 1 InvTranId from SaleInvoiceParticulars where SerialNo = @SerialNo and Deleted = 0 ORDER BY ID DESC"
        cmd = New SqlCeCommand(Strsql, myConnection)
        cmd.Parameters.AddWithValue("SerialNo", strSerialNo)
        dr = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("InvTranId") IsNot DBNull.Value Then
                strInvoiceId = dr.Item("InvTranId").ToString
            End If
        End If
        dr.Close()

        If strInvoiceId <> String.Empty Then
            ' A deleted invoice returns no row, so no Sale row is added even though an invoice
            ' line exists.
            Strsql = "Select InvoiceNo, ClientName, TranDate from SaleInvoices where Deleted = 0 and Id = @Id"
            cmd = New SqlCeCommand(Strsql, myConnection)
            cmd.Parameters.AddWithValue("Id", strInvoiceId)
            dr = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("ClientName") IsNot DBNull.Value Then
                    strSoldInfo = "Sold to " & dr.Item("ClientName").ToString
                End If

                If dr.Item("TranDate") IsNot DBNull.Value Then
                    If strSoldInfo = String.Empty Then
                        strSoldInfo = "Sold on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    Else
                        strSoldInfo = strSoldInfo & " on " & Format(CDate(dr.Item("TranDate")), "dd-MM-yyyy")
                    End If
                End If

                ' Client X with a date and invoice number 7 gives "Sold to X on dd-MM-yyyy
                ' (Invoice No. : 7)". The number alone gives "Invoice No. : 7".
                If dr.Item("InvoiceNo") IsNot DBNull.Value Then
                    If strSoldInfo = String.Empty Then
                        strSoldInfo = "Invoice No. : " & dr.Item("InvoiceNo").ToString
                    Else
                        strSoldInfo = strSoldInfo & " (Invoice No. : " & dr.Item("InvoiceNo").ToString & ")"
                    End If
                End If


            End If
            dr.Close()
        End If

        If strSoldInfo <> String.Empty Then
            dtbl.Rows.Add(New Object() {"Sale", strSoldInfo})
        End If

        ' The height is set before binding so every generated row uses it. Setting DataSource
        ' raises DataBindingComplete, which clears the selection.
        ResultGrid.RowTemplate.Height = 35
        ResultGrid.DataSource = dtbl

        ' Disposes the last reader used. Each earlier reader was closed right after it was read.
        dr.Dispose()

        Finally
            ' Runs on the normal path and on exceptions after Open, so the shared connection is
            ' closed again before the form is used further.
            myConnection.Close()
        End Try

    End Sub

#End Region

#Region " Routine for Clearing the selection "

    ''' <summary>
    ''' Binding selects the first cell by default. Clearing the selection leaves the grid with no
    ''' highlighted row.
    ''' </summary>
    Private Sub ResultGrid_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ResultGrid.DataBindingComplete
        ResultGrid.ClearSelection()
    End Sub

#End Region

#Region " Exit : Key down (escape) "

    ''' <summary>
    ''' Escape closes the form. Marking the key as handled stops further processing of that key
    ''' press.
    ''' </summary>
    Private Sub frmSerialInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

#End Region

End Class
