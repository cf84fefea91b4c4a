' Read-only validation helpers for billing forms: most answer a yes/no question by running a
' single parameterized SELECT against the local SQL Server Compact database and checking whether
' any row comes back. Every query routine shares the module-level connection msqlconn, opening it
' on entry and closing it before each return. The calls must therefore not overlap or nest,
' because opening a connection that is already open throws. A few helpers need no database:
' license flags, an alert box, a dependency file check and an image-encoder lookup.
' PurgeOldEventLogs is the one writer, and it uses its own connection inside a transaction.
Imports System.Data.SqlServerCe

Module DatabaseChecks
    ''' <summary>
    ''' Shared by all query functions in this module; it is opened and closed around each check, so
    ''' it is closed between calls.
    ''' </summary>
    Dim msqlconn As SqlCeConnection = New SqlCeConnection(BillingData.GetConnectionString())
    Dim msqlconn2 As New SqlCeConnection(BillingData.GetRemoteSetting())

    ''' <summary>
    ''' Replaces the shared connection with one built from whatever BillingData.GetConnectionString
    ''' returns now, so later checks use the current database; call it only while msqlconn is
    ''' closed.
    ''' </summary>
    Public Sub ResetConnection()
        msqlconn = New SqlCeConnection(BillingData.GetConnectionString())
    End Sub

#Region "CONTROLS"
    ''' <summary>
    ''' Returns True when at least one non-deleted supplier row has exactly this company name; only
    ''' the presence of a row matters, not its contents.
    ''' </summary>
    Public Function SupplierNameExists(ByVal pCompanyname As String) As Boolean
        Dim lQry As String = "select CompanyName from SupplierRegister where CompanyName = @CompanyName and Deleted = 0"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("CompanyName", pCompanyname)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    ''' <summary>
    ''' Unlike the other lookups, this one has no Deleted filter, so any stored row with the GSTIN
    ''' counts as verified.
    ''' </summary>
    Public Function IsGstinVerified(ByVal pGstinValue As String) As Boolean
        Dim lQry As String = "Select * from VerifiedGSTINRegister where GSTIN = @GSTIN"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("GSTIN", pGstinValue)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    ''' <summary>
    ''' Counts a name as taken only among non-deleted products; IsActiveProductName below adds the
    ''' Status = 1 condition on top of this.
    ''' </summary>
    Function ProductNameExists(ByVal pProduct As String) As Boolean
        Dim lQry As String = "Select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("ProductName", pProduct)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    ''' <summary>
    ''' This table is queried without a Deleted or Status filter, so any stored row with the name
    ''' counts.
    ''' </summary>
    Function IndirectExpenseItemExists(ByVal pProduct As String) As Boolean
        Dim lQry As String = "Select ProductName from IndirectExpenseItems where ProductName = @ProductName"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("ProductName", pProduct)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    Function IsActiveProductName(ByVal pProduct As String) As Boolean
        Dim lQry As String = "Select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("ProductName", pProduct)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    Function BrandNameExists(ByVal pBrand As String) As Boolean
        Dim lQry As String = "Select BrandName from BrandMaster where BrandName = @BrandName and Deleted = 0"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("BrandName", pBrand)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as BrandNameExists: a non-deleted row with the exact name means the name is in
    ''' use.
    ''' </summary>
    Function GroupNameExists(ByVal pGroup As String) As Boolean
        Dim lQry As String = "Select GroupName from GroupMaster where GroupName = @GroupName and Deleted = 0"
        msqlconn.Open()
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("GroupName", pGroup)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        lrs.Close()
        msqlconn.Close()
        Return False
    End Function

    ''' <summary>
    ''' Decides whether a serial number may be booked for a product under the given account type;
    ''' products without serial tracking always pass.
    ''' </summary>
    Function IsSerialAvailable(ByVal pProductId As String, ByVal pSerialNo As String, pAccountType As String) As Boolean
        msqlconn.Open()
        Dim lQry As String = "Select SerialTracking from ProductMaster where Id = @Id and Deleted = 0"
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("Id", pProductId)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        ' Three cases return True at once: no non-deleted product with this Id, a NULL
        ' SerialTracking value, or tracking switched off. Only a True flag falls through to the
        ' serial checks.
        If lrs.Read Then
            If Not lrs.Item("SerialTracking") Is DBNull.Value Then
                If CBool(lrs.Item("SerialTracking")) = True Then
                    'Serial Tracking ON
                Else
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                End If
            Else
                lrs.Close()
                msqlconn.Close()
                Return True
            End If
        Else
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
        ' The product reader is closed, but the connection stays open for the serial query chosen
        ' below.
        lrs.Close()
        ' For PURCHASE and both STOCK ADJUSTMENT types, a serial is available only if no
        ' non-deleted row of that same type already holds it for this product.
        Select Case pAccountType
            Case "PURCHASE"
                lQry = "Select Id from StockSerials where SerialNo = @SerialNo and ProductId = @Id and Deleted = 0 and AccountType = 'PURCHASE'"
                Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
                lcmd3.Parameters.AddWithValue("Id", pProductId)
                lcmd3.Parameters.AddWithValue("SerialNo", pSerialNo)
                lrs = lcmd3.ExecuteReader()
                If lrs.Read Then
                    lrs.Close()
                    msqlconn.Close()
                    Return False
                Else
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                End If
            ' A return needs two conditions: the serial must first have a PURCHASE row, then it
            ' must not already have a PURCHASE RETURN row. For example, a serial bought once and
            ' never returned gives True, and the same serial after one return gives False.
            Case "PURCHASE RETURN"
                'Check PURCHASE BOX FIRST
                lQry = "Select Id from StockSerials where SerialNo = @SerialNo and ProductId = @Id and Deleted = 0 and AccountType = 'PURCHASE'"
                Dim lcmd2 As New SqlCeCommand(lQry, msqlconn)
                lcmd2.Parameters.AddWithValue("Id", pProductId)
                lcmd2.Parameters.AddWithValue("SerialNo", pSerialNo)
                lrs = lcmd2.ExecuteReader()
                If lrs.Read Then
                    'Okay Move forward to check purchase return
                    lrs.Close()
                Else
                    'No purchase entry, so debit entry can not be permitted
                    lrs.Close()
                    msqlconn.Close()
                    Return False
                End If

                lQry = "Select Id from StockSerials where SerialNo = @SerialNo and ProductId = @Id and Deleted = 0 and AccountType = 'PURCHASE RETURN'"
                Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
                lcmd3.Parameters.AddWithValue("Id", pProductId)
                lcmd3.Parameters.AddWithValue("SerialNo", pSerialNo)
                lrs = lcmd3.ExecuteReader()
                If lrs.Read Then
                    lrs.Close()
                    msqlconn.Close()
                    Return False
                Else
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                End If
            Case "STOCK ADJUSTMENT DEBIT"
                lQry = "Select Id from StockSerials where SerialNo = @SerialNo and ProductId = @Id and Deleted = 0 and AccountType = 'STOCK ADJUSTMENT DEBIT'"
                Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
                lcmd3.Parameters.AddWithValue("Id", pProductId)
                lcmd3.Parameters.AddWithValue("SerialNo", pSerialNo)
                lrs = lcmd3.ExecuteReader()
                If lrs.Read Then
                    lrs.Close()
                    msqlconn.Close()
                    Return False
                Else
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                End If
            Case "STOCK ADJUSTMENT CREDIT"
                lQry = "Select Id from StockSerials where SerialNo = @SerialNo and ProductId = @Id and Deleted = 0 and AccountType = 'STOCK ADJUSTMENT CREDIT'"
                Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
                lcmd3.Parameters.AddWithValue("Id", pProductId)
                lcmd3.Parameters.AddWithValue("SerialNo", pSerialNo)
                lrs = lcmd3.ExecuteReader()
                If lrs.Read Then
                    lrs.Close()
                    msqlconn.Close()
                    Return False
                Else
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                End If
            ' Any other account type, including differently cased text, is rejected without
            ' querying.
            Case Else
                msqlconn.Close()
                Return False
        End Select
    End Function

    ''' <summary>
    ''' True only for a non-deleted client whose CreditAllowed flag is 1; ClientId is matched as
    ''' given.
    ''' </summary>
    Function IsCreditAllowedClient(ByVal pClient As String) As Boolean
        msqlconn.Open()
        Dim lQry As String = "Select Id from ClientRegister where ClientId = @ClientId and Deleted = 0 and CreditAllowed = 1"
        Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
        lcmd3.Parameters.AddWithValue("ClientId", pClient)
        Dim lrs As SqlCeDataReader = lcmd3.ExecuteReader()
        If lrs.Read Then
            lrs.Close()
            msqlconn.Close()
            Return True
        Else
            lrs.Close()
            msqlconn.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Looks up an ACTIVE, non-deleted party in the register chosen by pAccountType. It returns
    ''' False when a row is found and True when none is. Clients match on ClientId, employees on
    ''' EmpId and suppliers on Id.
    ''' </summary>
    Function IsPartyAvailable(ByVal pPartyCode As String, pAccountType As String) As Boolean
        ' A SUPPLIER with an empty code returns True before any query, so the connection is never
        ' opened.
        If pAccountType = "SUPPLIER" And pPartyCode = String.Empty Then
            Return True
        End If
        msqlconn.Open()
        Dim lQry As String = String.Empty
        If pAccountType = "CLIENT" Then
            lQry = "Select Id from ClientRegister where ClientId = @Id and Status = 'ACTIVE' and Deleted = 0"
        End If
        If pAccountType = "EMPLOYEE" Then
            lQry = "Select Id from EmployeeRegister where EmpId = @Id and Status = 'ACTIVE' and Deleted = 0"
        End If
        If pAccountType = "SUPPLIER" Then
            lQry = "Select Id from SupplierRegister where Id = @Id and Status = 'ACTIVE' and Deleted = 0"
        End If
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("Id", pPartyCode)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            'Exists
            lrs.Close()
            msqlconn.Close()
            Return False
        Else
            'Not exists
            lrs.Close()
            msqlconn.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True when an ACTIVE, non-deleted client or employee already uses this number. A
    ''' "SAVE" call checks all records; any other pModule value leaves out the record whose ClientId
    ''' or EmpId equals pRefid, so an edited record does not clash with itself.
    ''' </summary>
    Function IsMobileNoUnique(ByVal pContactNo As String, pAccountType As String, pModule As String, pRefid As String) As Boolean
        msqlconn.Open()
        Dim lQry As String = String.Empty
        If pAccountType = "CLIENT" Then
            If pModule = "SAVE" Then
                lQry = "Select Id from ClientRegister where MobileNo = @MobileNo and Status = 'ACTIVE' and Deleted = 0"
            Else
                lQry = "Select Id from ClientRegister where MobileNo = @MobileNo and Status = 'ACTIVE' and Deleted = 0 and Not ClientId = @RefId"
            End If
        End If
        If pAccountType = "EMPLOYEE" Then
            If pModule = "SAVE" Then
                lQry = "Select Id from EmployeeRegister where ContactNo = @MobileNo and Status = 'ACTIVE' and Deleted = 0"
            Else
                lQry = "Select Id from EmployeeRegister where ContactNo = @MobileNo and Status = 'ACTIVE' and Deleted = 0 and Not EmpId = @RefId"
            End If
        End If
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        lcmd.Parameters.AddWithValue("MobileNo", pContactNo)
        ' RefId is always bound, even for the SAVE queries that never reference it.
        lcmd.Parameters.AddWithValue("RefId", pRefid)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        If lrs.Read Then
            'Exists
            lrs.Close()
            msqlconn.Close()
            Return True
        Else
            'Not exists
            lrs.Close()
            msqlconn.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each of the four license flags creates a new NumericTypes and returns its Execute result for
    ''' a fixed argument; the flags differ only in that argument.
    ''' </summary>
    Function IsFeatureOneLicensed() As Boolean
        Dim lc As New NumericTypes
        Return lc.Execute(Nothing, 2184756)
    End Function

    Function IsFeatureTwoLicensed() As Boolean
        Dim lc As New NumericTypes
        Return lc.Execute(Nothing, 2472265)
    End Function

    Function IsFeatureThreeLicensed() As Boolean
        Dim lc As New NumericTypes
        Return lc.Execute(Nothing, 2564902)
    End Function

    Function IsFeatureFourLicensed() As Boolean
        Dim lc As New NumericTypes
        Return lc.Execute(Nothing, 2826311)
    End Function

    ''' <summary>
    ''' Shows a modal warning and returns True once the user closes it; the return value never
    ''' depends on the dialog.
    ''' </summary>
    Function ShowLimitedVersionAlert() As Boolean
        MessageBox.Show("Oops!! This feature is not available in limited version." & Environment.NewLine & Environment.NewLine & "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return True
    End Function

    ''' <summary>
    ''' Deletes EventLogging rows whose Id is below the newest Id minus 1000. For example, a newest
    ''' Id of 5000 gives a cutoff of 4000, so Ids 4000 to 5000 remain. With an empty or NULL result,
    ''' lID stays 1, the cutoff becomes -999, and nothing is deleted.
    ''' </summary>
    Friend Sub PurgeOldEventLogs()
        Dim lID As Integer = 1

        'Get ID Upto Which We will Delete Logs
        msqlconn.Open()
        Dim lQry As String = "Select Top 1 Id from EventLogging Order By Id DESC"
        Dim lcmd As New SqlCeCommand(lQry, msqlconn)
        Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
        ' Val converts the Id value to a number; a NULL Id leaves the default of 1.
        If lrs.Read Then
            If lrs.Item("Id") IsNot DBNull.Value Then
                lID = Val(lrs.Item("Id"))
            End If
        End If
        lrs.Close()
        msqlconn.Close()

        lID = lID - 1000

        'DELETE EVENT
        Using lConnection As New SqlCeConnection(BillingData.GetConnectionString())
            lConnection.Open()
            Dim lSQLTransaction As SqlCeTransaction = lConnection.BeginTransaction

            Using lSQLCommand As New SqlCeCommand
                lSQLCommand.Transaction = lSQLTransaction
                lSQLCommand.Connection = lConnection
                lSQLCommand.CommandType = CommandType.Text

                lSQLCommand.CommandText = "Delete from EventLogging where ID < @Id"

                lSQLCommand.Parameters.AddWithValue("@Id", lID)

                ' Commit uses CommitMode.Immediate, which writes to the database file as soon as
                ' the commit returns. On any failure the delete is rolled back and the exception
                ' is swallowed, so callers never learn that the purge failed.
                Try
                    lSQLCommand.ExecuteNonQuery()

                    lSQLTransaction.Commit(CommitMode.Immediate)
                    lConnection.Close()
                Catch ex As Exception
                    lSQLTransaction.Rollback()
                    lConnection.Close()
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Returns True only when all nine listed CefSharp and CEF runtime files exist in the
    ''' application's directory.
    ''' </summary>
    Public Function AreCefSharpFilesPresent() As Boolean
        Dim dependency As Boolean
        Dim cefpath As String = My.Application.Info.DirectoryPath & "\"
        Dim chkfile1 As String = cefpath & "CefSharp.BrowserSubprocess.Core.dll"
        Dim chkfile2 As String = cefpath & "CefSharp.BrowserSubprocess.exe"
        Dim chkfile3 As String = cefpath & "CefSharp.Core.dll"
        Dim chkfile4 As String = cefpath & "CefSharp.dll"
        Dim chkfile5 As String = cefpath & "CefSharp.WinForms.dll"
        Dim chkfile6 As String = cefpath & "icudtl.dat"
        Dim chkfile7 As String = cefpath & "libcef.dll"
        Dim chkfile8 As String = cefpath & "natives_blob.bin"
        Dim chkfile9 As String = cefpath & "cef.pak"
        ' The ElseIf chain stops at the first missing file and returns False; no list of missing
        ' files is kept.
        If System.IO.File.Exists(chkfile1) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile2) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile3) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile4) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile5) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile6) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile7) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile8) = False Then
            dependency = False
        ElseIf System.IO.File.Exists(chkfile9) = False Then
            dependency = False
        Else
            dependency = True
        End If
        Return dependency
    End Function

    ''' <summary>
    ''' Returns True when the name is either a reserved word or an existing account in one of five
    ''' master tables.
    ''' </summary>
    Public Function IsValidAccountName(pAccName As String) As Boolean
        ' The reserved names are all lower case and are compared exactly with =, so callers
        ' normalise case before calling. VB's Or evaluates every comparison, but none of them has
        ' side effects.
        If pAccName = "capital asset" Or pAccName = "capital" Or pAccName = "tds" Or pAccName = "tcs" Or pAccName = "gst input tax credit" Or pAccName = "sundry creditors" Or pAccName = "tcs payable" Or pAccName = "sundry debtors" _
            Or pAccName = "cash" Or pAccName = "sale" Or pAccName = "sales" Or pAccName = "sale return" Or pAccName = "sale returns" Or pAccName = "purchase" Or pAccName = "purchases" Or pAccName = "purchase return" Or pAccName = "purchase returns" Or pAccName = "bank" _
            Or pAccName = "client" Or pAccName = "clients" Or pAccName = "supplier" Or pAccName = "suppliers" Or pAccName = "vendor" Or pAccName = "vendors" Or pAccName = "employee" Or pAccName = "staff" _
            Or pAccName = "demand draft" Or pAccName = "cheque" Or pAccName = "credit card" Or pAccName = "debit card" Or pAccName = "card" Or pAccName = "card payment" Or pAccName = "mobile wallet" Or pAccName = "bank transfer" Then
            Return True
        Else
            ' The tables are tried in order: BankMaster (non-deleted only), then CapitalAcMaster,
            ' OtherIncomeMaster, AssetMaster and LoanAccountMaster. The first hit returns True,
            ' and each reader is closed before the next query reuses the open connection.
            msqlconn.Open()
            Dim lQry As String = "Select AccountName from BankMaster where AccountName = @AccountName and Deleted = 0"
            Dim lcmd As New SqlCeCommand(lQry, msqlconn)
            lcmd.Parameters.AddWithValue("AccountName", pAccName)
            Dim lrs As SqlCeDataReader = lcmd.ExecuteReader()
            If lrs.Read Then
                lrs.Close()
                msqlconn.Close()
                Return True
            Else
                lrs.Close()
                ' This lookup and the later ones have no Deleted filter and match pAccName against
                ' the Id or name column of each table.
                lQry = "Select CapitalAcId from CapitalAcMaster where CapitalAcId = @AccountName"
                Dim lcmd2 As New SqlCeCommand(lQry, msqlconn)
                lcmd2.Parameters.AddWithValue("AccountName", pAccName)
                lrs = lcmd2.ExecuteReader()
                If lrs.Read Then
                    lrs.Close()
                    msqlconn.Close()
                    Return True
                Else
                    lrs.Close()
                    lQry = "Select IncomeAcId from OtherIncomeMaster where IncomeAcId = @AccountName"
                    Dim lcmd3 As New SqlCeCommand(lQry, msqlconn)
                    lcmd3.Parameters.AddWithValue("AccountName", pAccName)
                    lrs = lcmd3.ExecuteReader()
                    If lrs.Read Then
                        lrs.Close()
                        msqlconn.Close()
                        Return True
                    Else
                        lrs.Close()
                        lQry = "Select AssetName from AssetMaster where AssetName = @AccountName"
                        Dim lcmd4 As New SqlCeCommand(lQry, msqlconn)
                        lcmd4.Parameters.AddWithValue("AccountName", pAccName)
                        lrs = lcmd4.ExecuteReader()
                        If lrs.Read Then
                            lrs.Close()
                            msqlconn.Close()
                            Return True
                        Else
                            lrs.Close()
                            lQry = "Select LoanAcId from LoanAccountMaster where LoanAcId = @AccountName"
                            Dim lcmd5 As New SqlCeCommand(lQry, msqlconn)
                            lcmd5.Parameters.AddWithValue("AccountName", pAccName)
                            lrs = lcmd5.ExecuteReader()
                            If lrs.Read Then
                                lrs.Close()
                                msqlconn.Close()
                                Return True
                            Else
                                lrs.Close()
                                msqlconn.Close()
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Linear search over the GDI+ image encoders installed on this machine. It returns the first
    ''' whose MimeType equals the argument, for example "image/jpeg", and Nothing when none matches.
    ''' </summary>
    Function GetImageCodecByMimeType(ByVal mimeType As String) As Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As Imaging.ImageCodecInfo()
        encoders = Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            ' The match is a plain string comparison, so the argument must be spelled the way GDI+
            ' reports it.
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

#End Region

End Module
