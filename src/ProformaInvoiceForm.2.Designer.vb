Partial Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

End Class
