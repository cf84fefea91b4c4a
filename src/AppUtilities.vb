Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Net.NetworkInformation
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Helpers shared by the forms: amounts and amounts in words, dates, checks of typed text, images,
''' file names and small lookups of products, clients, staff and the online store. Each lookup opens
''' its own connection to the current company's data file and closes it again.
''' </summary>
Module AppUtilities

    ''' <summary>
    ''' Read on the first lookup, so the helpers that need no data can run before a company is
    ''' opened. ReloadConnection reads it again when another company is chosen.
    ''' </summary>
    Private _connectionString As String = String.Empty

    ''' <summary>
    ''' The amount label of the thermal layout being printed, "POSFINALAMOUNT" or "POSNETAMOUNT", or
    ''' empty for page layouts. The print code sets it just before FormatDiscountTotal.
    ''' </summary>
    Friend BillingMode As String = String.Empty

    Private ReadOnly _units() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten",
        "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private ReadOnly _tens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

    Public Sub ReloadConnection()
        _connectionString = BillingData.GetConnectionString()
    End Sub

    Private Function NewConnection() As SqlCeConnection
        If _connectionString = String.Empty Then _connectionString = BillingData.GetConnectionString()
        Return New SqlCeConnection(_connectionString)
    End Function

#Region "Amounts"
    ''' <summary>
    ''' Plain text for a price, rate or quantity: no digit grouping, a dot for decimals and no
    ''' trailing zeros, so Val and CDec read it back. For example, 1000.00 gives "1000", 12.50 gives
    ''' "12.5" and 951.43 stays "951.43".
    ''' </summary>
    Public Function FormatAmount(ByVal amount As Decimal) As String
        Return amount.ToString("0.############################", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The amount in words with Indian grouping, for invoices and receipts. For example, 125050.5
    ''' gives "Rupees One Lakh Twenty Five Thousand Fifty and Fifty Paise Only". Paise are rounded
    ''' to two places, and a negative amount starts with "Minus".
    ''' </summary>
    Public Function ConvertAmountToWords(ByVal amount As Decimal) As String
        Dim absolute As Decimal = Math.Abs(amount)
        Dim rupees As Long = CLng(Decimal.Truncate(absolute))
        Dim paise As Integer = CInt(Decimal.Round((absolute - rupees) * 100, 0, MidpointRounding.AwayFromZero))
        If paise = 100 Then
            rupees += 1
            paise = 0
        End If
        Dim words As String = "Rupees " & If(rupees = 0, "Zero", NumberToWords(rupees))
        If paise > 0 Then words &= " and " & NumberToWords(paise) & " Paise"
        words &= " Only"
        If amount < 0 Then words = "Minus " & words
        Return words
    End Function

    ''' <summary>
    ''' Groups by crore, lakh, thousand and hundred. A crore count above 99 is itself spelt in the
    ''' same way, so 1,000,000,000 gives "One Hundred Crore".
    ''' </summary>
    Private Function NumberToWords(ByVal number As Long) As String
        Dim parts As New List(Of String)
        If number >= 10000000 Then
            parts.Add(NumberToWords(number \ 10000000) & " Crore")
            number = number Mod 10000000
        End If
        If number >= 100000 Then
            parts.Add(NumberToWords(number \ 100000) & " Lakh")
            number = number Mod 100000
        End If
        If number >= 1000 Then
            parts.Add(NumberToWords(number \ 1000) & " Thousand")
            number = number Mod 1000
        End If
        If number >= 100 Then
            parts.Add(_units(CInt(number \ 100)) & " Hundred")
            number = number Mod 100
        End If
        If number >= 20 Then
            parts.Add(_tens(CInt(number \ 10)))
            number = number Mod 10
        End If
        If number > 0 Then parts.Add(_units(CInt(number)))
        Return String.Join(" ", parts)
    End Function

    ''' <summary>
    ''' The savings line of a printed receipt: the bill discount plus, on thermal layouts, what the
    ''' customer saved against the MRP of each line in TmpDocumentParticulars. A line saves MRP less
    ''' its sale price with IGST, times the quantity, as the billing screens count it; lines above
    ''' MRP add nothing. An empty label takes the main window's savings caption. Nothing saved gives
    ''' an empty string.
    ''' </summary>
    Public Function FormatDiscountTotal(ByVal label As String, ByVal discount As Decimal) As String
        Dim savings As Decimal = discount
        If BillingMode <> String.Empty Then
            Using con As SqlCeConnection = NewConnection()
                Using cmd As New SqlCeCommand("Select Qty, SalePrice, IGSTRate, MRP from TmpDocumentParticulars", con)
                    con.Open()
                    Using reader As SqlCeDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            If reader("MRP") IsNot DBNull.Value AndAlso Val(reader("MRP").ToString) > 0 Then
                                Dim salePrice As Decimal = CDec(Val(reader("SalePrice").ToString))
                                Dim netPrice As Decimal = salePrice + Math.Round(salePrice * CDec(Val(reader("IGSTRate").ToString)) / 100, 2)
                                Dim saving As Decimal = (CDec(Val(reader("MRP").ToString)) - netPrice) * CDec(Val(reader("Qty").ToString))
                                If saving > 0 Then savings += saving
                            End If
                        End While
                    End Using
                End Using
            End Using
        End If
        If savings <= 0 Then Return String.Empty
        If label = String.Empty Then label = DashboardForm._backupFolderPath
        Return label & savings.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Function
#End Region

#Region "Dates"
    Public Function AddDaysTo(ByVal startDate As Date, ByVal days As Integer) As Date
        Return startDate.AddDays(days)
    End Function

    ''' <summary>
    ''' Midnight of the month's first day, so it compares equal to a Date's .Date part.
    ''' </summary>
    Public Function GetFirstDayOfMonth(ByVal anyDate As Date) As Date
        Return New Date(anyDate.Year, anyDate.Month, 1)
    End Function

    ''' <summary>
    ''' Midnight of the month's last day. Adding one day gives the first of the next month, which is
    ''' how the numbering series find their monthly reset date.
    ''' </summary>
    Public Function GetLastDayOfMonth(ByVal anyDate As Date) As Date
        Return New Date(anyDate.Year, anyDate.Month, Date.DaysInMonth(anyDate.Year, anyDate.Month))
    End Function

    ''' <summary>
    ''' Month/day/year with slashes whatever the machine's culture, the form DataTable filter
    ''' literals such as #03/15/2024# expect.
    ''' </summary>
    Public Function FormatDateMdy(ByVal anyDate As Date) As String
        Return anyDate.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
    End Function

    Public Function PadTwoDigits(ByVal number As Integer) As String
        Return number.ToString("00")
    End Function

    ''' <summary>
    ''' The date of the oldest live sale invoice ("INVOICE", "INVOICE DASHBOARD SEARCH") or purchase
    ''' ("PURCHASE"), so a search can start from the first record. With no records it is today.
    ''' </summary>
    Public Function GetFirstTransactionDate(ByVal transactionType As String) As Date
        Dim query As String
        Select Case transactionType
            Case "PURCHASE"
                query = "Select MIN(PurchaseDate) as FirstDate from ProductPurchases where Deleted = 0"
            Case Else
                query = "Select MIN(TranDate) as FirstDate from SaleInvoices where Deleted = 0"
        End Select
        Dim firstDate As Date = Now.Date
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand(query, con)
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then firstDate = CDate(value).Date
            End Using
        End Using
        Return firstDate
    End Function
#End Region

#Region "Text"
    ''' <summary>
    ''' Capitalises the first letter of each word and lowers the rest; words typed all in capitals,
    ''' such as "GST", are kept as they are.
    ''' </summary>
    Public Function ToTitleCase(ByVal text As String) As String
        Return CultureInfo.CurrentCulture.TextInfo.ToTitleCase(text)
    End Function

    Public Function AreStringBuildersDifferent(ByVal first As StringBuilder, ByVal second As StringBuilder) As Boolean
        Return first.ToString() <> second.ToString()
    End Function

    ''' <summary>
    ''' A ten-digit Indian mobile number, which starts with 6, 7, 8 or 9.
    ''' </summary>
    Public Function IsValidMobileNumber(ByVal mobileNo As String) As Boolean
        Return Regex.IsMatch(mobileNo, "^[6-9][0-9]{9}$")
    End Function

    ''' <summary>
    ''' Fifteen characters: the two-digit state code, the holder's PAN, the entity number, "Z" and a
    ''' check character that must match the first fourteen (each character's value 0-35 taken once
    ''' or twice in turn, its quotient and remainder by 36 summed).
    ''' </summary>
    Public Function IsValidGstin(ByVal gstin As String) As Boolean
        gstin = gstin.ToUpperInvariant()
        If Not Regex.IsMatch(gstin, "^[0-9]{2}[A-Z]{5}[0-9]{4}[A-Z][1-9A-Z]Z[0-9A-Z]$") Then Return False
        Const codeChars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim sum As Integer = 0
        For i As Integer = 0 To 13
            Dim product As Integer = codeChars.IndexOf(gstin(i)) * If(i Mod 2 = 0, 1, 2)
            sum += product \ 36 + product Mod 36
        Next
        Return gstin(14) = codeChars((36 - sum Mod 36) Mod 36)
    End Function

    Public Function IsValidPan(ByVal pan As String) As Boolean
        Return Regex.IsMatch(pan.ToUpperInvariant(), "^[A-Z]{5}[0-9]{4}[A-Z]$")
    End Function

    Public Function IsValidPinCode(ByVal pinCode As String) As Boolean
        Return Regex.IsMatch(pinCode, "^[1-9][0-9]{5}$")
    End Function

    Public Function IsValidEmail(ByVal email As String) As Boolean
        Return Regex.IsMatch(email, "^[^@\s]+@[^@\s]+\.[^@\s.]+$")
    End Function

    ''' <summary>
    ''' Digits and editing keys such as Backspace.
    ''' </summary>
    Public Function IsNumericKeyAllowed(ByVal box As TextBox, ByVal keyChar As Char) As Boolean
        Return Char.IsDigit(keyChar) OrElse Char.IsControl(keyChar)
    End Function

    ''' <summary>
    ''' Digits, editing keys and one decimal point.
    ''' </summary>
    Public Function IsDecimalKeyAllowed(ByVal box As TextBox, ByVal keyChar As Char) As Boolean
        If keyChar = "."c Then Return Not box.Text.Contains(".")
        Return Char.IsDigit(keyChar) OrElse Char.IsControl(keyChar)
    End Function

    ''' <summary>
    ''' Replaces each character that a Windows file name may not hold with "_", so "A/B Traders"
    ''' gives "A_B Traders".
    ''' </summary>
    Public Function SanitizeFileName(ByVal name As String) As String
        Return Regex.Replace(name, "[\\/:*?""<>|\x00-\x1F]", "_")
    End Function

    ''' <summary>
    ''' Keeps letters and digits only, so "R-0042" gives "R0042".
    ''' </summary>
    Public Function RemoveNonAlphanumeric(ByVal text As String) As String
        Return Regex.Replace(text, "[^A-Za-z0-9]", String.Empty)
    End Function

    ''' <summary>
    ''' The staff lists show "Name (EmpId)"; this returns the EmpId between the last brackets, or an
    ''' empty string when there are none.
    ''' </summary>
    Public Function GetEmployeeIdFromText(ByVal text As String) As String
        Dim openAt As Integer = text.LastIndexOf("("c)
        Dim closeAt As Integer = text.LastIndexOf(")"c)
        If openAt < 0 OrElse closeAt <= openAt Then Return String.Empty
        Return text.Substring(openAt + 1, closeAt - openAt - 1).Trim()
    End Function
#End Region

#Region "Tables and images"
    Public Sub DeleteFilteredRows(ByVal table As DataTable, ByVal filter As String)
        For Each row As DataRow In table.Select(filter)
            row.Delete()
        Next
        table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Shrinks the image to fit the box, keeping its proportions; one that already fits is returned
    ''' as it is.
    ''' </summary>
    Public Function ScaleImageProportionally(ByVal source As Image, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As Bitmap
        If source.Width <= maxWidth AndAlso source.Height <= maxHeight Then Return New Bitmap(source)
        Dim ratio As Double = Math.Min(maxWidth / source.Width, maxHeight / source.Height)
        Return ResizeImageToSize(source, Math.Max(1, CInt(source.Width * ratio)), Math.Max(1, CInt(source.Height * ratio)))
    End Function

    Public Function ResizeImageToSize(ByVal source As Image, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim result As New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(result)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.SmoothingMode = SmoothingMode.HighQuality
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            g.DrawImage(source, 0, 0, width, height)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' True while the machine has a working network connection. No outside address is contacted.
    ''' </summary>
    Public Function IsInternetAvailable() As Boolean
        Try
            Return NetworkInterface.GetIsNetworkAvailable()
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Products"
    ''' <summary>
    ''' One column of the product with this Id, deleted or not, so old documents still print; Nothing
    ''' when there is no such product or the value is NULL.
    ''' </summary>
    Private Function ReadProductValue(ByVal productId As String, ByVal column As String) As Object
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select " & column & " from ProductMaster where Id = @Id", con)
                cmd.Parameters.AddWithValue("@Id", productId)
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value Is DBNull.Value Then Return Nothing
                Return value
            End Using
        End Using
    End Function

    Public Function GetProductHsn(ByVal productId As String) As String
        Dim value As Object = ReadProductValue(productId, "HSN")
        If value Is Nothing Then Return String.Empty
        Return value.ToString()
    End Function

    ''' <summary>
    ''' The name printed on documents. A product saved without one prints under its own name, as the
    ''' product form stores it.
    ''' </summary>
    Public Function GetProductPrintName(ByVal productId As String) As String
        Dim value As Object = ReadProductValue(productId, "PrintName")
        If value IsNot Nothing AndAlso value.ToString() <> String.Empty Then Return value.ToString()
        value = ReadProductValue(productId, "ProductName")
        If value Is Nothing Then Return String.Empty
        Return value.ToString()
    End Function

    Public Function IsPrintDescEnabled(ByVal productId As String) As Boolean
        Dim value As Object = ReadProductValue(productId, "PrintDesc")
        Return value IsNot Nothing AndAlso CBool(value)
    End Function

    Public Function IsPrintSerialEnabled(ByVal productId As String) As Boolean
        Dim value As Object = ReadProductValue(productId, "PrintSerial")
        Return value IsNot Nothing AndAlso CBool(value)
    End Function

    Public Function IsPrintExpiryEnabled(ByVal productId As String) As Boolean
        Dim value As Object = ReadProductValue(productId, "PrintExpiry")
        Return value IsNot Nothing AndAlso CBool(value)
    End Function

    ''' <summary>
    ''' Element 0 is the warranty period and element 1 its unit ("Days", "Months" or "Years"); both
    ''' are empty for a product without warranty.
    ''' </summary>
    Public Function GetProductWarranty(ByVal productId As String) As String()
        Dim warranty() As String = {String.Empty, String.Empty}
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select Warranty, WarrantyType from ProductMaster where Id = @Id", con)
                cmd.Parameters.AddWithValue("@Id", productId)
                con.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        If reader("Warranty") IsNot DBNull.Value Then warranty(0) = reader("Warranty").ToString()
                        If reader("WarrantyType") IsNot DBNull.Value Then warranty(1) = reader("WarrantyType").ToString()
                    End If
                End Using
            End Using
        End Using
        Return warranty
    End Function

    ''' <summary>
    ''' The sale date moved on by the product's warranty, for example 15 Mar 2024 with "6" "Months"
    ''' gives 15 Sep 2024. Without a warranty the sale date itself comes back.
    ''' </summary>
    Public Function GetWarrantyExpiryDate(ByVal productId As String, ByVal saleDate As Date) As Date
        Dim warranty() As String = GetProductWarranty(productId)
        Dim period As Integer = CInt(Val(warranty(0)))
        Select Case warranty(1)
            Case "Days"
                Return saleDate.AddDays(period)
            Case "Months"
                Return saleDate.AddMonths(period)
            Case "Years"
                Return saleDate.AddYears(period)
        End Select
        Return saleDate
    End Function

    ''' <summary>
    ''' True when a live sale invoice or purchase holds the product, so it may not be deleted.
    ''' </summary>
    Public Function IsProductInUse(ByVal productId As String) As Boolean
        Dim queries() As String = {"Select Id from SaleInvoiceParticulars where ItemId = @Id and Deleted = 0",
                                   "Select Id from PurchaseParticulars where ProductId = @Id and Deleted = 0"}
        Using con As SqlCeConnection = NewConnection()
            con.Open()
            For Each query As String In queries
                Using cmd As New SqlCeCommand(query, con)
                    cmd.Parameters.AddWithValue("@Id", productId)
                    Using reader As SqlCeDataReader = cmd.ExecuteReader()
                        If reader.Read() Then Return True
                    End Using
                End Using
            Next
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Price and details of the product's second unit, from the unit settings of the product form:
    ''' element 0 is the sale price of quantity units of it, 1 its MRP, 2 its minimum sale price and 3
    ''' the number of second units in one first unit. The price is a fixed price, or the first-unit
    ''' sale price divided by that number plus a margin amount or percentage. A fixed price is stored
    ''' as the product's own price is, so on a GST sale whose prices include tax its IGST comes off.
    ''' </summary>
    Public Function CalculateSecondUnitPrice(ByVal invoiceType As String, ByVal productName As String, ByVal quantity As Decimal, ByVal salePrice As String) As String()
        Dim conversion As String = String.Empty, priceType As String = String.Empty, priceValue As String = String.Empty
        Dim mrp As String = String.Empty, minSalePrice As String = String.Empty, igstRate As String = String.Empty
        Dim pricesExcludeTax As Boolean = True
        Using con As SqlCeConnection = NewConnection()
            con.Open()
            Using cmd As New SqlCeCommand("Select ConvFactor, SecondUoMpriceType, SecondUoMpriceValue, SecondUnitMRP, SecondUnitMinSalePrice, IGSTRate from ProductMaster where ProductName = @ProductName and Deleted = 0", con)
                cmd.Parameters.AddWithValue("@ProductName", productName)
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        conversion = reader("ConvFactor").ToString()
                        priceType = reader("SecondUoMpriceType").ToString()
                        priceValue = reader("SecondUoMpriceValue").ToString()
                        mrp = reader("SecondUnitMRP").ToString()
                        minSalePrice = reader("SecondUnitMinSalePrice").ToString()
                        igstRate = reader("IGSTRate").ToString()
                    End If
                End Using
            End Using
            Using cmd As New SqlCeCommand("Select SalePriceTaxExclude from AppSettings", con)
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then pricesExcludeTax = CBool(value)
            End Using
        End Using

        Dim factor As Decimal = CDec(Val(conversion))
        If factor <= 0 Then factor = 1
        Dim unitPrice As Decimal = CDec(Val(salePrice)) / factor
        Select Case priceType
            Case "FIXED"
                unitPrice = CDec(Val(priceValue))
                If invoiceType = "GST" AndAlso Not pricesExcludeTax AndAlso Val(igstRate) > 0 Then
                    unitPrice = unitPrice / (1 + CDec(Val(igstRate)) / 100)
                End If
            Case "MARGIN AMOUNT"
                unitPrice += CDec(Val(priceValue))
            Case "MARGIN PERCENT"
                unitPrice += unitPrice * CDec(Val(priceValue)) / 100
        End Select
        Return New String() {FormatAmount(Decimal.Round(unitPrice * quantity, 2)), mrp, minSalePrice, conversion}
    End Function
#End Region

#Region "Clients, staff and states"
    ''' <summary>
    ''' Element 0 is what the client has bought in all (live invoices), 1 the average invoice and 2
    ''' the number of invoices.
    ''' </summary>
    Public Function GetClientSalesSummary(ByVal clientId As String) As String()
        Dim total As Decimal = 0D
        Dim visits As Integer = 0
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select Count(Id) as Visits, Sum(TotalAmount) as Total from SaleInvoices where AccountType = @AccountType and AccountId = @AccountId and Deleted = 0", con)
                cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                cmd.Parameters.AddWithValue("@AccountId", clientId)
                con.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        If reader("Visits") IsNot DBNull.Value Then visits = CInt(reader("Visits"))
                        If reader("Total") IsNot DBNull.Value Then total = CDec(reader("Total"))
                    End If
                End Using
            End Using
        End Using
        Dim average As Decimal = If(visits > 0, total / visits, 0D)
        Return New String() {Format(total, "0.00"), Format(average, "0.00"), visits.ToString()}
    End Function

    ''' <summary>
    ''' The staff member's name; an unknown EmpId comes back unchanged.
    ''' </summary>
    Public Function GetEmployeeName(ByVal empId As String) As String
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select EmpName from EmployeeRegister where EmpId = @EmpId", con)
                cmd.Parameters.AddWithValue("@EmpId", empId)
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then Return value.ToString()
            End Using
        End Using
        Return empId
    End Function

    ''' <summary>
    ''' The state with this GST state code, or an empty string. StateNo is stored with two digits
    ''' ("07"), as GSTINs write it; a StateNo stored without the leading zero ("7") is matched too.
    ''' </summary>
    Public Function GetStateName(ByVal stateCode As String) As String
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select StateName from StateCode where StateNo = @StateNo or StateNo = @ShortStateNo", con)
                cmd.Parameters.AddWithValue("@StateNo", stateCode)
                cmd.Parameters.AddWithValue("@ShortStateNo", CInt(Val(stateCode)).ToString())
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then Return value.ToString()
            End Using
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' The state named by the GSTIN's first two digits, or currentState when they name none.
    ''' </summary>
    Public Function GetStateNameOrDefault(ByVal gstin As String, ByVal currentState As String) As String
        If gstin.Length >= 2 AndAlso Char.IsDigit(gstin(0)) AndAlso Char.IsDigit(gstin(1)) Then
            Dim stateName As String = GetStateName(gstin.Substring(0, 2))
            If stateName <> String.Empty Then Return stateName
        End If
        Return currentState
    End Function
#End Region

#Region "Online store"
    ''' <summary>
    ''' Items now in the online store; noRows is returned when nothing comes back.
    ''' </summary>
    Public Function GetOnlineStoreItemCount(ByVal noRows As Integer) As Integer
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select Count(Id) as ItemCount from OnlineStoreItems where Deleted = 0", con)
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then Return CInt(value)
            End Using
        End Using
        Return noRows
    End Function

    ''' <summary>
    ''' The item limit of the store's plan, as the last plan sync stored it; noRows when no store is
    ''' set up or no limit is stored.
    ''' </summary>
    Public Function GetOnlineStoreItemLimit(ByVal noRows As Integer) As Integer
        Using con As SqlCeConnection = NewConnection()
            Using cmd As New SqlCeCommand("Select StoreItemLimit from OnlineStore", con)
                con.Open()
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso value IsNot DBNull.Value Then Return CInt(Val(value.ToString()))
            End Using
        End Using
        Return noRows
    End Function
#End Region

End Module
