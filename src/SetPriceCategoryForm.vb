''' <summary>
''' Dialog for choosing one of three price levels. On load, each option label shows the dashboard
''' form's matching price-level name, or fallback text when that name is empty. Clicking an option
''' stores its zero-based index (0, 1 or 2) in the public _selectedCategory field and then triggers
''' OK, which closes the form. Cancel only closes the form, so the field keeps its prior value,
''' which starts at 0. Hovering over an option turns it yellow with black text, and leaving restores
''' a dark blue background with white text.
''' </summary>
Public Class SetPriceCategoryForm
    Public _selectedCategory As Integer = 0

    Private Sub frmsetpropertyname_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' VB's = treats Nothing as equal to String.Empty, so a Nothing name also gets the fallback
        ' text.
        If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
            GeneralLabel.Text = "General"
        Else
            GeneralLabel.Text = My.Forms.DashboardForm.PriceLevel1Name
        End If

        If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
            SalePrice2Label.Text = "Sale Price 2"
        Else
            SalePrice2Label.Text = My.Forms.DashboardForm.PriceLevel2Name
        End If

        If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
            SalePrice3Label.Text = "Sale Price 3"
        Else
            SalePrice3Label.Text = My.Forms.DashboardForm.PriceLevel3Name
        End If
    End Sub

    Private Sub lblcat1_Click(sender As Object, e As EventArgs) Handles GeneralLabel.Click
        _selectedCategory = 0
        ' PerformClick raises OkButton.Click, so choosing an option ends through the same close
        ' path as pressing OK.
        OkButton.PerformClick()
    End Sub

    Private Sub lblcat1_MouseEnter(sender As Object, e As EventArgs) Handles GeneralLabel.MouseEnter
        GeneralLabel.BackColor = Color.Yellow
        GeneralLabel.ForeColor = Color.Black
    End Sub

    Private Sub lblcat1_MouseLeave(sender As Object, e As EventArgs) Handles GeneralLabel.MouseLeave
        ' Restores the same idle colors that the other two labels use on leave.
        GeneralLabel.BackColor = Color.FromArgb(8, 53, 81)
        GeneralLabel.ForeColor = Color.White
    End Sub


    Private Sub lblcat2_Click(sender As Object, e As EventArgs) Handles SalePrice2Label.Click
        _selectedCategory = 1
        OkButton.PerformClick()
    End Sub

    Private Sub lblcat2_MouseEnter(sender As Object, e As EventArgs) Handles SalePrice2Label.MouseEnter
        SalePrice2Label.BackColor = Color.Yellow
        SalePrice2Label.ForeColor = Color.Black
    End Sub

    Private Sub lblcat2_MouseLeave(sender As Object, e As EventArgs) Handles SalePrice2Label.MouseLeave
        SalePrice2Label.BackColor = Color.FromArgb(8, 53, 81)
        SalePrice2Label.ForeColor = Color.White
    End Sub

    Private Sub lblcat3_Click(sender As Object, e As EventArgs) Handles SalePrice3Label.Click
        _selectedCategory = 2
        OkButton.PerformClick()
    End Sub

    Private Sub lblcat3_MouseEnter(sender As Object, e As EventArgs) Handles SalePrice3Label.MouseEnter
        SalePrice3Label.BackColor = Color.Yellow
        SalePrice3Label.ForeColor = Color.Black
    End Sub

    Private Sub lblcat3_MouseLeave(sender As Object, e As EventArgs) Handles SalePrice3Label.MouseLeave
        SalePrice3Label.BackColor = Color.FromArgb(8, 53, 81)
        SalePrice3Label.ForeColor = Color.White
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' _selectedCategory is left as it was, so after Cancel it still reads 0 or an earlier
        ' pick.
        Me.Close()
    End Sub
End Class
