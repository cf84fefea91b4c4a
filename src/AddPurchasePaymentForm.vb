''' <summary>
''' Public class declaration that adds no fields, methods or behavior.
''' </summary>
Public Class AddPurchasePaymentForm

End Class
