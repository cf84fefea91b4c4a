Partial Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

End Class
