''' <summary>
''' Presents purchase options: each of the eleven buy-button handlers calls onclickbuynow, which
''' hands one fixed enquiry address to Process.Start, while the domain and gateway link labels each
''' open their own address directly. Pressing Escape closes the form. No state is kept between
''' clicks, so the handlers work in any order.
''' </summary>
Public Class UpgradeOptionsForm
    Private Sub DomainBuyButton_Click(sender As Object, e As EventArgs) Handles DomainBuyButton.Click
        onclickbuynow()
    End Sub
    ''' <summary>
    ''' Shared by every buy button, so changing this one address changes where all eleven buttons
    ''' lead.
    ''' </summary>
    Private Sub onclickbuynow()
        Process.Start("https://store.example/enquiry")
    End Sub

    Private Sub UpgradeOptionsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and marking the key handled stops it being passed on to other
        ' handlers.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub GatewayBuyButton_Click(sender As Object, e As EventArgs) Handles GatewayBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub EmailSmsBuyButton_Click(sender As Object, e As EventArgs) Handles EmailSmsBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub PixelBuyButton_Click(sender As Object, e As EventArgs) Handles PixelBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub AndroidAppBuyButton_Click(sender As Object, e As EventArgs) Handles AndroidAppBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub ChatBuyButton_Click(sender As Object, e As EventArgs) Handles ChatBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub SeoBuyButton_Click(sender As Object, e As EventArgs) Handles SeoBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub PrioritySupportBuyButton_Click(sender As Object, e As EventArgs) Handles PrioritySupportBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub AnalyticsBuyButton_Click(sender As Object, e As EventArgs) Handles AnalyticsBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub CustomerAccountsBuyButton_Click(sender As Object, e As EventArgs) Handles CustomerAccountsBuyButton.Click
        onclickbuynow()
    End Sub

    Private Sub BrandingBuyButton_Click(sender As Object, e As EventArgs) Handles BrandingBuyButton.Click
        onclickbuynow()
    End Sub


    ''' <summary>
    ''' Unlike the buy buttons, the two link labels bypass onclickbuynow, so their addresses must be
    ''' changed separately.
    ''' </summary>
    Private Sub DomainPurchaseLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DomainPurchaseLink.LinkClicked
        System.Diagnostics.Process.Start("https://www.domains.example/")
    End Sub

    Private Sub GatewayPurchaseLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles GatewayPurchaseLink.LinkClicked
        System.Diagnostics.Process.Start("https://rzp.io/i/PAYMENT_LINK_ID")
    End Sub
End Class
