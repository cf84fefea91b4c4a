' Reads stored application settings from a SQL Server Compact database into form members, Defaults
' members, ApiContext and OrderDocumentBuilder, then adjusts dashboard menu items to match. One
' method runs a fixed sequence of steps. First come single-row reads of AppSettings, CompanySetup,
' GSPLogin and OnlineStore through data readers. Next the whole AppConfig key and value table is
' loaded once into a DataTable that dozens of lookups then filter. After that, a direct query
' fetches the document signatory, with a company-name fallback. The method ends with the
' restaurant menu switch and two follow-on calls. Several later steps read values set by earlier
' ones, so the order of the steps matters.
Imports System.Data.SqlServerCe

Partial Public Class DashboardForm
    Inherits Form

    ''' <summary>
    ''' Loads all stored settings in a fixed order: first AppSettings, then CompanySetup, GSPLogin,
    ''' OnlineStore, AppConfig and the document signatory. After that it sets dashboard menu
    ''' visibility. Each query opens and closes its own connection. An exception from any query
    ''' leaves the method partway through. Settings assigned before the failure keep their new
    ''' values, and the rest keep whatever they held before.
    ''' </summary>
    Friend Sub LoadSettings()
        ' Only the first row returned is read, and there is no ORDER BY. If the table holds
        ' several rows, which one is used is not fixed.
        Dim sQuery As String = "Select * from AppSettings"
        ' The nested Using blocks dispose the reader, then the command, then the connection, so
        ' the connection is closed even when a column read inside the reader block throws.
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                ' A command does not open its connection, so Open must come before ExecuteReader.
                ' The AppConfig step further down behaves differently because its data adapter
                ' opens the connection itself.
                sqlConnection.Open()
                ' ExecuteReader with no CommandBehavior leaves the connection open after the
                ' reader closes. The outer Using block is what closes it.
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    ' With no row at all, the Else branch applies its own defaults, which differ
                    ' from the per-column null defaults. For example, RoundOffTotalBillAmount and
                    ' AllowCustomerTypeChange become True here but False when only the column is null.
                    ' InvoiceTemplate, CreditLimitAction and SerialDuplicateAction are not set in that branch,
                    ' so they keep their earlier values.
                    If reader.Read Then
                        ' Reading a column by name throws if the column is missing from the table.
                        ' Every name here must exist in AppSettings.
                        If reader("PrintInvType") IsNot DBNull.Value Then
                            ' The column text is stored unchanged. Nothing here checks that it
                            ' names a known template. A null column gives "A4 Trend 1", while a
                            ' missing row leaves the previous template in place.
                            Defaults.InvoiceTemplate = reader("PrintInvType").ToString
                        Else
                            Defaults.InvoiceTemplate = "A4 Trend 1"
                        End If
                        If reader("InvoiceType") IsNot DBNull.Value Then
                            ' A null column and a missing row both give "Non GST", so for this
                            ' setting the two fallbacks agree.
                            DefaultInvoiceType = reader("InvoiceType").ToString
                        Else
                            DefaultInvoiceType = "Non GST"
                        End If
                        If reader("CreditLimitAction") IsNot DBNull.Value Then
                            ' A null column stores the literal text "Nothing", not the Visual
                            ' Basic Nothing value. String comparisons against this field therefore
                            ' still work after a null.
                            CreditLimitAction = reader("CreditLimitAction").ToString
                        Else
                            CreditLimitAction = "Nothing"
                        End If
                        If reader("SameSerialAction") IsNot DBNull.Value Then
                            ' The SameSerialAction column fills SerialDuplicateAction, and a null
                            ' column gives "Warn".
                            SerialDuplicateAction = reader("SameSerialAction").ToString
                        Else
                            SerialDuplicateAction = "Warn"
                        End If
                        If reader("InvoiceTypeOptional") IsNot DBNull.Value Then
                            ' The Object value is converted to Boolean by Visual Basic. A value
                            ' that cannot convert throws instead of falling back to the default.
                            If reader("InvoiceTypeOptional") Then
                                ' Both arms copy the converted Boolean straight across, so the
                                ' flag equals the column value as a Boolean. For a bit column,
                                ' True stays True and False stays False.
                                AllowInvoiceTypeChange = True
                            Else
                                AllowInvoiceTypeChange = False
                            End If
                        Else
                            ' Null gives False here, which matches what the no-row Else branch
                            ' assigns.
                            AllowInvoiceTypeChange = False
                        End If
                        If reader("ProductSearchBy") IsNot DBNull.Value Then
                            ' A null column and a missing row both fall back to "Item Tag".
                            DefaultItemSearchBy = reader("ProductSearchBy").ToString
                        Else
                            DefaultItemSearchBy = "Item Tag"
                        End If
                        If reader("TaxState") IsNot DBNull.Value Then
                            ' The TaxState column's text is stored in Defaults.SmtpHost. A null
                            ' column and a missing row both store an empty string.
                            Defaults.SmtpHost = reader("TaxState").ToString
                        Else
                            Defaults.SmtpHost = ""
                        End If
                        If reader("RoundoffTotal") IsNot DBNull.Value Then
                            If reader("RoundoffTotal") Then
                                RoundOffTotalBillAmount = True
                            Else
                                RoundOffTotalBillAmount = False
                            End If
                        Else
                            RoundOffTotalBillAmount = False
                        End If
                        If reader("QtyDecimalAllowed") IsNot DBNull.Value Then
                            If reader("QtyDecimalAllowed") Then
                                ' Only a stored False turns this flag off. The no-row Else branch
                                ' does not assign DecimalQuantityEnabled at all, so with an empty
                                ' table it keeps whatever value it held before this method ran.
                                DecimalQuantityEnabled = True
                            Else
                                DecimalQuantityEnabled = False
                            End If
                        Else
                            ' This column, like NegativeSale and SalePriceTaxExclude, defaults to
                            ' True when null. The other Boolean columns here default to False.
                            DecimalQuantityEnabled = True
                        End If
                        If reader("SaleLinking") IsNot DBNull.Value Then
                            ' The raw column value is assigned, so its conversion depends on the
                            ' field's declared type.
                            DefaultCustomerType = reader("SaleLinking")
                        Else
                            ' A null SaleLinking and a missing row both give DefaultCustomerType
                            ' 0.
                            DefaultCustomerType = 0
                        End If
                        If reader("CanChangeLinking") IsNot DBNull.Value Then
                            If reader("CanChangeLinking") Then
                                ' CanChangeLinking is read separately from SaleLinking, so the
                                ' default customer type and the permission to change it are set
                                ' independently.
                                AllowCustomerTypeChange = True
                            Else
                                AllowCustomerTypeChange = False
                            End If
                        Else
                            AllowCustomerTypeChange = False
                        End If
                        If reader("NegativeSale") IsNot DBNull.Value Then
                            If reader("NegativeSale") Then
                                ' Only a stored False blocks NegativeStockSaleAllowed. A null
                                ' column and a missing row both leave it True.
                                NegativeStockSaleAllowed = True
                            Else
                                NegativeStockSaleAllowed = False
                            End If
                        Else
                            NegativeStockSaleAllowed = True
                        End If
                        If reader("SalePriceTaxExclude") IsNot DBNull.Value Then
                            If reader("SalePriceTaxExclude") Then
                                ' Like NegativeSale, only a stored False clears
                                ' SalePriceExcludesTax. A null column and a missing row keep it
                                ' True.
                                SalePriceExcludesTax = True
                            Else
                                SalePriceExcludesTax = False
                            End If
                        Else
                            SalePriceExcludesTax = True
                        End If
                        If reader("QuickAdd") IsNot DBNull.Value Then
                            If reader("QuickAdd") Then
                                ' QuickAdd fills AutoAddItem. Anything other than a stored True
                                ' gives False, and so does a missing row.
                                AutoAddItem = True
                            Else
                                AutoAddItem = False
                            End If
                        Else
                            AutoAddItem = False
                        End If
                        If reader("ClientDueOnInvoice") IsNot DBNull.Value Then
                            If reader("ClientDueOnInvoice") Then
                                ' The ClientDueOnInvoice column is stored in Defaults.ExportPdf.
                                ' Only a stored True sets it, and a null column or a missing row
                                ' leave it False.
                                Defaults.ExportPdf = True
                            Else
                                Defaults.ExportPdf = False
                            End If
                        Else
                            Defaults.ExportPdf = False
                        End If
                        ' This flag is the inverse of the column: True stores False and False
                        ' stores True. A null column stores False.
                        If reader("DirectPrint") IsNot DBNull.Value Then
                            If reader("DirectPrint") Then
                                ' Traced: DirectPrint True gives False, DirectPrint False gives
                                ' True. A null column and a missing row both give False, the same
                                ' result as DirectPrint True.
                                ShowPrintPreview = False
                            Else
                                ShowPrintPreview = True
                            End If
                        Else
                            ShowPrintPreview = False
                        End If
                        If reader("RewardProgramActive") IsNot DBNull.Value Then
                            ' Only a stored True enables RewardPointsEnabled. A null column and a
                            ' missing row give False.
                            If reader("RewardProgramActive") Then
                                RewardPointsEnabled = True
                            Else
                                RewardPointsEnabled = False
                            End If
                        Else
                            RewardPointsEnabled = False
                        End If
                        If reader("YearSeq") IsNot DBNull.Value Then
                            FinancialYearSeq = Val(reader("YearSeq").ToString) + 1
                        Else
                            FinancialYearSeq = "0"
                        End If
                        FinancialYearSeq = String.Empty
                    Else
                        ' These assignments cover an AppSettings table with no rows. Besides the
                        ' three settings named earlier, DecimalQuantityEnabled is also skipped
                        ' here and keeps its previous value.
                        DefaultInvoiceType = "Non GST"
                        AllowInvoiceTypeChange = False
                        DefaultItemSearchBy = "Item Tag"
                        Defaults.SmtpHost = ""
                        RoundOffTotalBillAmount = True
                        DefaultCustomerType = 0
                        AllowCustomerTypeChange = True
                        NegativeStockSaleAllowed = True
                        SalePriceExcludesTax = True
                        AutoAddItem = False
                        Defaults.ExportPdf = False
                        ShowPrintPreview = False
                        RewardPointsEnabled = False
                    End If
                End Using
            End Using
        End Using
        ' Like the AppSettings read, only the first CompanySetup row is used. The same table is
        ' queried again near the end of the method for the company name.
        sQuery = "Select TaxationMethod from CompanySetup"
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                sqlConnection.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read Then
                        If reader("TaxationMethod") IsNot DBNull.Value Then
                            ' A null column and a missing row both give 0.
                            DefaultTaxMethod = reader("TaxationMethod").ToString
                        Else
                            DefaultTaxMethod = 0
                        End If
                    Else
                        DefaultTaxMethod = 0
                    End If
                End Using
            End Using
        End Using
        sQuery = "Select GSTIN from GSPLogin"
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                sqlConnection.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read Then
                        If reader("GSTIN") IsNot DBNull.Value Then
                            ' A null GSTIN and a missing row both clear ApiContext.UserGstin to an
                            ' empty string. An earlier GSTIN is therefore never kept, unlike the
                            ' StoreId step that follows.
                            ApiContext.UserGstin = reader("GSTIN").ToString
                        Else
                            ApiContext.UserGstin = String.Empty
                        End If
                    Else
                        ApiContext.UserGstin = String.Empty
                    End If
                End Using
            End Using
        End Using
        ' No default is assigned here. If there is no row or the column is null,
        ' Defaults.ShipToAddress keeps its previous value.
        sQuery = "Select StoreId from OnlineStore"
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                sqlConnection.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read Then
                        If reader("StoreId") IsNot DBNull.Value Then
                            ' The StoreId column's text is stored in Defaults.ShipToAddress.
                            Defaults.ShipToAddress = reader("StoreId").ToString
                        End If
                    End If
                End Using
            End Using
        End Using
        ' AppConfig is read once into memory, and every lookup below filters this table rather
        ' than querying again. The data adapter opens and closes the connection itself, so no Open
        ' call is needed. An empty table makes every lookup keep its preset default.
        Dim dtAppConfig As New DataTable
        ' i holds the row index from the latest lookup and is overwritten by each one. Each If
        ' must therefore test it before the next lookup runs.
        Dim i As Integer = 0
        sQuery = "Select * from AppConfig"
        ' The adapter wraps the command. The Using blocks dispose adapter, command and connection
        ' once Fill returns, and the filled DataTable keeps its loaded rows after that.
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using sqlCommand As New SqlCeCommand(sQuery, sqlConnection)
                Using adp As New SqlCeDataAdapter(sqlCommand)
                    ' Every lookup below filters on ConfigType and reads ConfigValue, so both
                    ' columns must exist in the filled table. Without ConfigType, the filter
                    ' expression throws.
                    adp.Fill(dtAppConfig)
                End Using
            End Using
        End Using
        ' The label default is set before the lookup so that an absent key still leaves a usable
        ' label.
        Defaults.DeliveryTermsLabel = "Delivery Terms :"
        ' Each lookup follows the same pattern. The default is assigned first. Select finds the
        ' rows whose ConfigType matches, and FirstOrDefault gives Nothing when none match. IndexOf
        ' then returns -1, so the default stays. If a key appears in several rows, the first match
        ' wins. Matching follows the DataTable's CaseSensitive setting, which is off by default.
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "DELIVERY TERMS TAG")).FirstOrDefault)
        If i >= 0 Then
            ' ConfigValue is assigned without ToString, so a null value in the row fails
            ' conversion. Lookups that call ToString turn a null value into an empty string
            ' instead.
            Defaults.DeliveryTermsLabel = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.ShipToName = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SMS COMPANY NAME")).FirstOrDefault)
        If i >= 0 Then
            ' SMS COMPANY NAME fills Defaults.ShipToName. With the key absent, the name stays an
            ' empty string.
            Defaults.ShipToName = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.VendorCode = "HITECH"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SMS API ROUTE")).FirstOrDefault)
        If i >= 0 Then
            ' SMS API ROUTE fills Defaults.VendorCode, which keeps the fixed fallback text when
            ' the key is absent.
            Defaults.VendorCode = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.AutoUpdate = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE CLOUD SYNC")).FirstOrDefault)
        If i >= 0 Then
            ' Only the exact value "NO" turns this off. Any other value, including an empty one,
            ' keeps it True. RESTRO BILL TYPE OPTIONAL follows the same rule.
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "NO" Then
                Defaults.AutoUpdate = False
            End If
        End If
        Defaults.BackupInterval = "2 hours"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "CLOUD SYNC INTERVAL")).FirstOrDefault)
        If i >= 0 Then
            ' CLOUD SYNC INTERVAL is kept as text, like the default "2 hours". Nothing here parses
            ' it into a time span.
            Defaults.BackupInterval = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ' No default is assigned before this lookup. When the key is absent, ApprovalCode
        ' keeps whatever it held before.
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "DELETE PASSCODE")).FirstOrDefault)
        If i >= 0 Then
            ApprovalCode = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        If ApprovalCode.Length <= 0 Then
            ApprovalCode = String.Empty
        End If
        CostingType = "FIFO"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVENTORY VALUATION")).FirstOrDefault)
        If i >= 0 Then
            ' The stored text replaces "FIFO" without checking it against a list of methods, so a
            ' present but empty value leaves CostingType empty.
            CostingType = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ' The flags that default to False are set True only by the exact value "YES", and any
        ' other value leaves them False. The flags that default to True are cleared by any value
        ' other than "YES" when the key exists.
        Defaults.SerialLabel = "Serial No"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVENTORY IDENTIFIER")).FirstOrDefault)
        If i >= 0 Then
            ' INVENTORY IDENTIFIER text becomes Defaults.SerialLabel, which the prefix step right
            ' after this reads.
            Defaults.SerialLabel = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ' This must run after the INVENTORY IDENTIFIER lookup. "Serial No" gives the prefix "S/N:
        ' ". Any other identifier is used as given, so "IMEI" gives "IMEI: ".
        If Defaults.SerialLabel = "Serial No" Then
            OrderDocumentBuilder._notes = "S/N: "
        Else
            ' Only the exact text "Serial No" gets the short prefix. A present but empty
            ' identifier gives just ": ".
            OrderDocumentBuilder._notes = Defaults.SerialLabel & ": "
        End If
        ' BusinessType decides the menu labels at the end of this method, and only the exact
        ' value "Restaurant" switches them.
        BusinessType = "General"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVOICE MECHANISM")).FirstOrDefault)
        If i >= 0 Then
            ' INVOICE MECHANISM text is stored as is. Any value other than "Restaurant" gives the
            ' general layout at the end of the method.
            BusinessType = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        DefaultOrderType = "Dine-in"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "RESTRO BILL TYPE")).FirstOrDefault)
        If i >= 0 Then
            ' RESTRO BILL TYPE text replaces "Dine-in" without validation. An empty stored value
            ' gives an empty DefaultOrderType.
            DefaultOrderType = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        AllowBothOrderTypes = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "RESTRO BILL TYPE OPTIONAL")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "NO" Then
                AllowBothOrderTypes = False
            End If
        End If
        Defaults.ShowTerms = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE EINVOICE")).FirstOrDefault)
        If i >= 0 Then
            ' The test uses Visual Basic string equality. When Option Compare is Binary, the
            ' language default, a stored "yes" or "Yes" does not match, and ENABLE EINVOICE leaves
            ' Defaults.ShowTerms False.
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                Defaults.ShowTerms = True
            End If
        End If
        Defaults.ShowAmount = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE EWAY BILL")).FirstOrDefault)
        If i >= 0 Then
            ' The text is compared untrimmed, so a stored "YES " with a trailing space does not
            ' match, and Defaults.ShowAmount stays False.
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                Defaults.ShowAmount = True
            End If
        End If
        Defaults.ShowTax = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE TCS")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE TCS sets Defaults.ShowTax only on "YES". An absent key and every other
                ' value keep it False.
                Defaults.ShowTax = True
            End If
        End If
        Defaults.GroupBy = "None"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVOICE ITEM GROUP")).FirstOrDefault)
        If i >= 0 Then
            Defaults.GroupBy = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ShowItemImage = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW IMAGE DURING INVOICE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW IMAGE DURING INVOICE is a False-default flag. Only "YES" sets
                ' ShowItemImage.
                ShowItemImage = True
            End If
        End If
        ShowItemHistory = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LAST 5 SALE TRAN")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' The sale and purchase history flags are independent. Each needs its own "YES"
                ' row, and enabling one does not touch the other.
                ShowItemHistory = True
            End If
        End If
        ShowPurchaseHistory = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LAST 5 PURCHASE TRAN")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ShowPurchaseHistory = True
            End If
        End If
        _isNotifyEnabled = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT RESTRO TOKEN")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' PRINT RESTRO TOKEN drives _isNotifyEnabled. Only "YES" sets it, and every other
                ' case leaves it False.
                _isNotifyEnabled = True
            End If
        End If
        ' A present key with any value other than "YES" clears this flag. An absent key leaves it
        ' True.
        _isAttendanceRunning = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT TA KOT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' Traced: "YES" gives True, "NO" gives False, and an empty value also gives False,
                ' because only "YES" is tested once the key exists.
                _isAttendanceRunning = True
            Else
                _isAttendanceRunning = False
            End If
        End If
        Defaults.ShowLogo = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE MULTIUNIT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE MULTIUNIT sets Defaults.ShowLogo only on the exact text "YES".
                Defaults.ShowLogo = True
            End If
        End If
        Defaults.ShowUnitColumn = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "BATCH EXPIRY DATE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' BATCH EXPIRY DATE sets Defaults.ShowUnitColumn, which the menu step further down
                ' reads to show or hide MenuItem08 and MenuItem09.
                Defaults.ShowUnitColumn = True
            End If
        End If
        ImeiTrackingEnabled = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE IMEI")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE IMEI sets ImeiTrackingEnabled only on "YES". An absent key leaves it
                ' False.
                ImeiTrackingEnabled = True
            End If
        End If
        ' One key drives two settings, and both are always set together.
        Defaults.ShowQrCode = False
        Defaults.PrintDuplicate = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE WARRANTY")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' Both settings take the same value in every case: both False unless ENABLE
                ' WARRANTY is exactly "YES".
                Defaults.ShowQrCode = True
                Defaults.PrintDuplicate = True
            End If
        End If
        Defaults.RoundTotals = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW QR CODE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' The SHOW QR CODE key sets Defaults.RoundTotals. The QR CODE keys that follow
                ' fill a signature flag and four text settings.
                Defaults.RoundTotals = True
            End If
        End If
        Defaults.ShowSignature = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QR CODE UPI AMOUNT LOCK")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' QR CODE UPI AMOUNT LOCK sets Defaults.ShowSignature, and only "YES" turns it on.
                Defaults.ShowSignature = True
            End If
        End If
        Defaults.ReceiptHeader = ""
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QR CODE TYPE")).FirstOrDefault)
        If i >= 0 Then
            ' QR CODE TYPE text goes into Defaults.ReceiptHeader. An absent key leaves it an empty
            ' string.
            Defaults.ReceiptHeader = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.ReceiptFooter = ""
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QR CODE SELLER NAME")).FirstOrDefault)
        If i >= 0 Then
            ' QR CODE SELLER NAME text goes into Defaults.ReceiptFooter, which is empty when the
            ' key is absent.
            Defaults.ReceiptFooter = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.BankName = ""
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QR CODE UPI ID")).FirstOrDefault)
        If i >= 0 Then
            ' QR CODE UPI ID fills Defaults.BankName, and QR CODE WEB LINK below fills
            ' Defaults.BankAccount. Both stay empty when absent.
            Defaults.BankName = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.BankAccount = ""
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QR CODE WEB LINK")).FirstOrDefault)
        If i >= 0 Then
            Defaults.BankAccount = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ShowAvailableSerials = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW AVAILABLE SERIALS")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW AVAILABLE SERIALS is a False-default flag that only "YES" sets.
                ShowAvailableSerials = True
            End If
        End If
        ' The six LBWM keys from here on are kept as raw text with empty defaults. Nothing here
        ' checks that the start and end values are numbers or that a start is below its end.
        BarcodeStartChar = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMStartsWithChar")).FirstOrDefault)
        If i >= 0 Then
            BarcodeStartChar = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ItemCodeStart = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMItemRangeStart")).FirstOrDefault)
        If i >= 0 Then
            ' LBWMItemRangeStart and LBWMItemRangeEnd fill ItemCodeStart and ItemCodeStop as a
            ' pair. Either can be present without the other.
            ItemCodeStart = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        ItemCodeStop = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMItemRangeEnd")).FirstOrDefault)
        If i >= 0 Then
            ItemCodeStop = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        WeightStart = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMQtyRangeStart")).FirstOrDefault)
        If i >= 0 Then
            ' LBWMQtyRangeStart and LBWMQtyRangeEnd fill WeightStart and WeightStop. An absent key
            ' leaves an empty string, not zero.
            WeightStart = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        WeightStop = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMQtyRangeEnd")).FirstOrDefault)
        If i >= 0 Then
            WeightStop = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        BarcodeDigits = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LBWMTotalChars")).FirstOrDefault)
        If i >= 0 Then
            ' LBWMTotalChars is stored in BarcodeDigits as text, so an absent key gives an empty
            ' string rather than a count.
            BarcodeDigits = dtAppConfig.Rows(i).Item("ConfigValue")
        End If
        Defaults.AllowNegativeStock = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT DUE DATE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' PRINT DUE DATE sets Defaults.AllowNegativeStock only on the exact text "YES".
                Defaults.AllowNegativeStock = True
            End If
        End If
        Defaults.ShowSerialColumn = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW SERIAL NUMBER")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW SERIAL NUMBER starts True. An absent key keeps it True, "YES" keeps it
                ' True, and any other stored value, including an empty one, sets it False.
                Defaults.ShowSerialColumn = True
            Else
                Defaults.ShowSerialColumn = False
            End If
        End If
        AskUserToPrintReceipt = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT PAYMENT RECEIPT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' PRINT PAYMENT RECEIPT follows the same True-default rule: only a present key
                ' with a value other than "YES" clears AskUserToPrintReceipt.
                AskUserToPrintReceipt = True
            Else
                AskUserToPrintReceipt = False
            End If
        End If
        Defaults.ShowRate = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SALE PRICE CHANGE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SALE PRICE CHANGE drives Defaults.ShowRate under the same True-default rule.
                Defaults.ShowRate = True
            Else
                Defaults.ShowRate = False
            End If
        End If
        _isLogoVisible = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE PURCHASE ORDER")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE PURCHASE ORDER drives _isLogoVisible under the True-default rule, so "NO"
                ' or an empty value sets it False.
                _isLogoVisible = True
            Else
                _isLogoVisible = False
            End If
        End If
        ShowMrpSavings = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE MRP DISCOUNT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE MRP DISCOUNT sets ShowMrpSavings only on "YES".
                ShowMrpSavings = True
            End If
        End If
        ' When the key exists, "YES" hides the help item and any other value shows it. When the
        ' key is absent, a window title containing "Limited Version" shows it. Otherwise
        ' AppInfo.ResellerVisible hides it. If neither applies, the item's visibility is left as
        ' it was. The title must already be set before this method runs.
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "REQUEST DEMO SHOWN")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' Traced: "YES" hides HelpMenuItem, and "NO" or an empty value shows it, whatever
                ' the window title says.
                HelpMenuItem.Visible = False
            Else
                HelpMenuItem.Visible = True
            End If
        Else
            If Me.Text.Contains("Limited Version") Then
                HelpMenuItem.Visible = True
            ElseIf AppInfo.ResellerVisible Then
                HelpMenuItem.Visible = False
            End If
        End If
        Defaults.SendEmails = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW MRP COLUMN")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW MRP COLUMN sets Defaults.SendEmails only on the exact text "YES".
                Defaults.SendEmails = True
            End If
        End If
        Defaults.ShowBarcode = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT DESCRIPTION")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' PRINT DESCRIPTION drives Defaults.ShowBarcode, which stays True unless the key
                ' holds something other than "YES".
                Defaults.ShowBarcode = True
            Else
                Defaults.ShowBarcode = False
            End If
        End If
        ' UseZplBarcode is reset before the lookup, so an absent key leaves it False while
        ' _printerModel keeps whatever it held.
        UseZplBarcode = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE ZPL BARCODE")).FirstOrDefault)
        If i >= 0 Then
            ' "YES" and "Zebra" both select the Zebra model, and "TSC" selects TSC. Any other
            ' value only clears UseZplBarcode and leaves _printerModel unchanged. An absent key
            ' also leaves _printerModel unchanged.
            Select Case dtAppConfig.Rows(i).Item("ConfigValue").ToString
                Case "YES"
                    UseZplBarcode = True
                    ' Traced: "YES" and "Zebra" give the same result, and "TSC" sets the TSC
                    ' model. A stored "tsc" falls to Case Else when Option Compare is Binary, so
                    ' UseZplBarcode becomes False and the earlier model stays.
                    _printerModel = "Zebra"
                Case "Zebra"
                    UseZplBarcode = True
                    _printerModel = "Zebra"
                Case "TSC"
                    UseZplBarcode = True
                    _printerModel = "TSC"
                Case Else
                    UseZplBarcode = False
            End Select
        End If
        ShowRecordInfoMouseHover = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "VIRTUAL ASSISTANT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' VIRTUAL ASSISTANT drives ShowRecordInfoMouseHover under the True-default rule.
                ShowRecordInfoMouseHover = True
            Else
                ShowRecordInfoMouseHover = False
            End If
        End If
        ManufacturingEnabled = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE MANUFACTURING")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE MANUFACTURING sets ManufacturingEnabled only on "YES".
                ManufacturingEnabled = True
            End If
        End If
        Defaults.UseBoldFont = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW BRANDING")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW BRANDING drives Defaults.UseBoldFont. It is True unless the key is present
                ' with a value other than "YES".
                Defaults.UseBoldFont = True
            Else
                Defaults.UseBoldFont = False
            End If
        End If
        Defaults.ShowDiscountColumn = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW SOLD BY STAFF")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW SOLD BY STAFF sets Defaults.ShowDiscountColumn only on "YES".
                Defaults.ShowDiscountColumn = True
            End If
        End If
        AutoFillDeliveryTerms = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "AUTOSAVE DEL TERMS")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' AUTOSAVE DEL TERMS drives AutoFillDeliveryTerms under the True-default rule.
                AutoFillDeliveryTerms = True
            Else
                AutoFillDeliveryTerms = False
            End If
        End If
        _isDeviceLogRunning = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "COMPATIBLE PRINT")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' COMPATIBLE PRINT starts False, so an absent key and any non-"YES" value both
                ' give False. Only "YES" sets _isDeviceLogRunning.
                _isDeviceLogRunning = True
            Else
                _isDeviceLogRunning = False
            End If
        End If
        ' From here on the text lookups call ToString, so a null ConfigValue gives an empty string
        ' instead of throwing. The result then looks the same as an absent key.
        PosInvoiceParam = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "POS INVOICE PARAM")).FirstOrDefault)
        If i >= 0 Then
            PosInvoiceParam = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        InvoiceParam = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVOICE PARAM")).FirstOrDefault)
        If i >= 0 Then
            InvoiceParam = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        PrintScale = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "V2 SCALE FACTOR")).FirstOrDefault)
        If i >= 0 Then
            ' V2 SCALE FACTOR is kept as text with no numeric check. An absent key gives an empty
            ' string, not a scale of one.
            PrintScale = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        PrintScaleMode = "Actual Size"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "V2 SCALE MODE")).FirstOrDefault)
        If i >= 0 Then
            ' V2 SCALE MODE replaces "Actual Size" with the stored text unchecked, including an
            ' empty value.
            PrintScaleMode = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        InvoicePrinterName = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINTER A4")).FirstOrDefault)
        If i >= 0 Then
            ' The four printer names that start here each default to an empty string when their
            ' key is absent or holds null. Nothing checks that the named printer exists.
            InvoicePrinterName = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        PosPrinterName = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINTER POS")).FirstOrDefault)
        If i >= 0 Then
            PosPrinterName = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        BarcodePrinterName = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINTER BARCODE")).FirstOrDefault)
        If i >= 0 Then
            BarcodePrinterName = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        ZplPrinterName = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINTER ZPL")).FirstOrDefault)
        If i >= 0 Then
            ZplPrinterName = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        ApparelPriceLimit = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "APPAREL GST SLAB LIMIT")).FirstOrDefault)
        If i >= 0 Then
            ' The apparel and footwear GST slab limits and percents are all kept as text. An empty
            ' string, not zero, marks an absent key, so any numeric use must handle empty text.
            ApparelPriceLimit = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        ApparelTaxRate = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "APPAREL GST SLAB PERCENT")).FirstOrDefault)
        If i >= 0 Then
            ApparelTaxRate = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        FootwearPriceLimit = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "FOOTWEAR GST SLAB LIMIT")).FirstOrDefault)
        If i >= 0 Then
            FootwearPriceLimit = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        FootwearTaxRate = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "FOOTWEAR GST SLAB PERCENT")).FirstOrDefault)
        If i >= 0 Then
            FootwearTaxRate = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        UseProductPriceList = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRICE FROM PURCHASE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                UseProductPriceList = True
            End If
        End If
        ShowLastPurchasePrice = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "LAST PURCHASE PRICE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ShowLastPurchasePrice = True
            End If
        End If
        ClientCopies = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVOICE COUNT CLIENT")).FirstOrDefault)
        If i >= 0 Then
            ' INVOICE COUNT CLIENT and INVOICE COUNT COUNTER are stored as text copy counts. An
            ' absent key gives an empty string.
            ClientCopies = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        InvoiceCopies = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "INVOICE COUNT COUNTER")).FirstOrDefault)
        If i >= 0 Then
            InvoiceCopies = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        DefaultUnit = String.Empty
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "DEFAULT UOM")).FirstOrDefault)
        If i >= 0 Then
            ' DEFAULT UOM is stored as given, and it is empty when the key is absent.
            DefaultUnit = dtAppConfig.Rows(i).Item("ConfigValue").ToString
        End If
        Defaults.EnableAudit = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT POS INVOICE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' PRINT POS INVOICE drives Defaults.EnableAudit under the True-default rule.
                Defaults.EnableAudit = True
            Else
                Defaults.EnableAudit = False
            End If
        End If
        ' This depends on Defaults.ShowUnitColumn from the BATCH EXPIRY DATE lookup, so it must
        ' stay after that lookup.
        If Defaults.ShowUnitColumn = True Then
            ' The two menu items always share one visibility, copied from Defaults.ShowUnitColumn.
            MenuItem08.Visible = True
            MenuItem09.Visible = True
        Else
            MenuItem08.Visible = False
            MenuItem09.Visible = False
        End If
        UsePriceCategory = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SALE PRICE CATALOG")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SALE PRICE CATALOG sets UsePriceCategory only on "YES".
                UsePriceCategory = True
            End If
        End If
        PriceLevel1Name = "Retail"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "FIELD MAP GENERAL SALE PRICE")).FirstOrDefault)
        If i >= 0 Then
            ' A present but empty value falls back to the same label used when the key is absent.
            ' The two sale price label lookups below behave the same way.
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "" Then
                PriceLevel1Name = "Retail"
            Else
                ' Traced: "MRP" gives the label "MRP". A single space is not empty, so it becomes
                ' the label as is instead of "Retail".
                PriceLevel1Name = dtAppConfig.Rows(i).Item("ConfigValue").ToString
            End If
        End If
        PriceLevel2Name = "Agent"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "FIELD MAP SALE PRICE 2")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "" Then
                PriceLevel2Name = "Agent"
            Else
                PriceLevel2Name = dtAppConfig.Rows(i).Item("ConfigValue").ToString
            End If
        End If
        PriceLevel3Name = "Wholesale"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "FIELD MAP SALE PRICE 3")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "" Then
                PriceLevel3Name = "Wholesale"
            Else
                PriceLevel3Name = dtAppConfig.Rows(i).Item("ConfigValue").ToString
            End If
        End If
        GstCessEnabled = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE CESS")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE CESS sets GstCessEnabled only on the exact text "YES".
                GstCessEnabled = True
            End If
        End If
        ' The value is kept as text without numeric validation, and an empty value becomes "0".
        Defaults.DefaultDiscount = "0"
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHIPPING CESS RATE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "" Then
                Defaults.DefaultDiscount = "0"
            Else
                ' The stored text is copied without trimming, so " 5" keeps its leading space.
                Defaults.DefaultDiscount = dtAppConfig.Rows(i).Item("ConfigValue").ToString
            End If
        End If
        Defaults.FontFamily = "Segoe UI"
        ' "YES" selects a font with wide Unicode coverage. Any other value selects Segoe UI.
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "MULTILANG ITEM NAME")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                Defaults.FontFamily = "Arial Unicode MS"
            Else
                Defaults.FontFamily = "Segoe UI"
            End If
        End If
        Defaults.ShowHsnColumn = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW AMOUNT PAID")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' SHOW AMOUNT PAID sets Defaults.ShowHsnColumn only on "YES".
                Defaults.ShowHsnColumn = True
            End If
        End If
        ShowDeliveryPrice = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW DELIVERY PRICE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ShowDeliveryPrice = True
            Else
                ' SHOW DELIVERY PRICE and QUICK ITEM ADD below both follow the True-default rule.
                ' Only a present key with a value other than "YES" clears them.
                ShowDeliveryPrice = False
            End If
        End If
        AllowQuickProductAdd = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "QUICK ITEM ADD")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                AllowQuickProductAdd = True
            Else
                AllowQuickProductAdd = False
            End If
        End If
        _isAlertPending = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE MULTICOMPANY")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ' ENABLE MULTICOMPANY sets _isAlertPending, and ENABLE ENQUIRY below sets
                ' _isDueListLoaded. Both are False unless their key is "YES".
                _isAlertPending = True
            End If
        End If
        _isDueListLoaded = False
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE ENQUIRY")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                _isDueListLoaded = True
            End If
        End If
        ConfirmActions = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "SHOW CONFIRMATION")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ConfirmActions = True
            Else
                ' SHOW CONFIRMATION, ENABLE TAX CHANGE and PRINT MOBILE NUMBER all follow the
                ' True-default rule, so each stays True when its key is absent.
                ConfirmActions = False
            End If
        End If
        ItemTaxEditable = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "ENABLE TAX CHANGE")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                ItemTaxEditable = True
            Else
                ItemTaxEditable = False
            End If
        End If
        Defaults.ShowPageNumbers = True
        i = dtAppConfig.Rows.IndexOf(dtAppConfig.Select(String.Format("ConfigType = '{0}'", "PRINT MOBILE NUMBER")).FirstOrDefault)
        If i >= 0 Then
            If dtAppConfig.Rows(i).Item("ConfigValue").ToString = "YES" Then
                Defaults.ShowPageNumbers = True
            Else
                Defaults.ShowPageNumbers = False
            End If
        End If
        ' Found is set only when the stored signatory is a non-empty string. A null value, an
        ' empty value or a missing row all fall back to the company name below.
        Dim Found As Boolean = False
        ' This is queried separately from the AppConfig table loaded above. With duplicate keys,
        ' the row read first is not fixed because there is no ORDER BY.
        sQuery = "Select ConfigValue from AppConfig where ConfigType = 'DOCUMENT SIGNATORY'"
        Using sqlConnection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                sqlConnection.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read Then
                        If reader.Item("ConfigValue") IsNot DBNull.Value Then
                            ' The value is stored before the empty check. An empty signatory
                            ' therefore leaves Defaults.LicenseKey empty until the fallback step
                            ' replaces it.
                            Defaults.LicenseKey = reader.Item("ConfigValue").ToString
                            If Defaults.LicenseKey = "" Then
                            Else
                                Found = True
                            End If
                        Else
                            Defaults.LicenseKey = String.Empty
                        End If
                    Else
                        Defaults.LicenseKey = String.Empty
                    End If
                End Using
            End Using
        End Using
        ' The empty Then arm means the company name lookup runs only when Found is False.
        If Found Then
        Else
            ' The fallback result has the form "For, " followed by the company name. A null name
            ' or a missing row gives "Authorized Signatory". An empty name gives "For, ", which
            ' the check below does not replace.
            sQuery = "Select CompanyName from CompanySetup"
            Using sqlConnection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(sQuery, sqlConnection)
                    sqlConnection.Open()
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If reader.Item("CompanyName") IsNot DBNull.Value Then
                                ' Traced: a company name "North" gives "For, North".
                                Defaults.LicenseKey = "For, " & reader.Item("CompanyName").ToString
                            Else
                                Defaults.LicenseKey = "Authorized Signatory"
                            End If
                        Else
                            Defaults.LicenseKey = "Authorized Signatory"
                        End If
                    End Using
                End Using
            End Using
        End If
        ' This also catches a signatory made only of spaces. Such a value set Found, skipped the
        ' company lookup, and is replaced here.
        If Trim(Defaults.LicenseKey) = "" Then
            ' After this line Defaults.LicenseKey is never empty or blank.
            Defaults.LicenseKey = "Authorized Signatory"
        End If
        ' In the restaurant layout, OneClickImage is hidden. The other branch does not show it
        ' again, so it keeps its earlier state.
        If BusinessType = "Restaurant" Then
            ' These UI changes run after every setting has loaded, so BusinessType here is either
            ' the INVOICE MECHANISM text or the "General" default.
            FirstSeparator.Visible = True
            MenuItem262.Text = "Point of Sale"
            InvoiceButton.Text = "Point of Sale"
            OneClickImage.Visible = False
        Else
            FirstSeparator.Visible = False
            MenuItem262.Text = "New Invoice"
            InvoiceButton.Text = "New Invoice"
        End If
        ' These two calls run last and only when every earlier step has completed, because an
        ' exception anywhere above leaves the method before it reaches them.
        SmsService.LoadEventFlags()
        ApplyEditionSettings()
    End Sub
End Class
