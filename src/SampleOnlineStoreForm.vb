''' <summary>
''' Presents a store promotion window that opens pricing and demo pages in the default browser, and
''' closes when its key handler sees Escape.
''' </summary>
Public Class SampleOnlineStoreForm
    Private Sub frmsampleonlinestore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each label becomes a child of the picture box, so it is positioned and drawn over the
        ' image.
        HeadlineLabel.Parent = PictureBox1
        FeaturesNoteLabel.Parent = PictureBox1
        FreeVersionNoteLabel.Parent = PictureBox1
    End Sub

    Private Sub btnupgrade_Click(sender As Object, e As EventArgs) Handles _btnUpgrade.Click
        System.Diagnostics.Process.Start("https://vendor.example/pricing/online-store/")
    End Sub

    Private Sub LinkSampleStore_Click(sender As Object, e As EventArgs) Handles LinkSampleStore.Click
        System.Diagnostics.Process.Start("https://demo-shop.example/store/demo")
    End Sub

    Private Sub frmsampleonlinestore_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
