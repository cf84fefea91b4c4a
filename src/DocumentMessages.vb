Imports System.Globalization

''' <summary>
''' The customer of a saved document as its text messages need them: the document number, the
''' customer's name and mobile number, the client account (empty for a walk-in customer) and the
''' reward points the sale earned.
''' </summary>
Friend Class DocumentCustomer
    Friend DocumentNo As String = String.Empty
    Friend CustomerName As String = String.Empty
    Friend MobileNo As String = String.Empty
    Friend ClientId As String = String.Empty
    Friend PointsEarned As Decimal = 0D
End Class

''' <summary>
''' Sends the text message that tells the customer a document was saved, through SmsService. The
''' save starts SendWithClient or SendWithoutClient on a thread of its own after its commit, so a
''' slow or failed send never holds up or undoes the save.
''' </summary>
Friend Class DocumentSmsJob
    Friend Customer As DocumentCustomer
    ''' <summary>
    ''' The message's event, for example "Invoice Generated" or "Quotation Generated".
    ''' </summary>
    Friend EventType As String
    ''' <summary>
    ''' The amount as the message shows it, for example "Rs 1250/-".
    ''' </summary>
    Friend AmountText As String = String.Empty

    Friend Sub New(ByVal eventType As String)
        Me.EventType = eventType
    End Sub

    ''' <summary>
    ''' For a client account: the message is logged against the client and carries its balance.
    ''' </summary>
    Friend Sub SendWithClient()
        SmsService.ProcessSmsEvent(Defaults.VendorCode, EventType, Customer.MobileNo, Customer.CustomerName, AmountText, "", "CLIENT", Customer.ClientId, Customer.DocumentNo, BillingData.GetAccountBalance(Customer.ClientId, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty)
    End Sub

    Friend Sub SendWithoutClient()
        SmsService.ProcessSmsEvent(Defaults.VendorCode, EventType, Customer.MobileNo, Customer.CustomerName, AmountText, "", "", "", Customer.DocumentNo, String.Empty, String.Empty, String.Empty)
    End Sub
End Class

''' <summary>
''' Tells a client what reward points the sale earned and what the wallet now holds.
''' </summary>
Friend Class RewardPointsSmsJob
    Friend Customer As DocumentCustomer
    Friend PointBalance As Decimal = 0D

    Friend Sub SendPointsEarned()
        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Reward Point Earned", Customer.MobileNo, Customer.CustomerName, String.Empty, "", "", "", String.Empty, String.Empty, Customer.PointsEarned.ToString("N2", CultureInfo.GetCultureInfo("en-IN")), PointBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
    End Sub
End Class
