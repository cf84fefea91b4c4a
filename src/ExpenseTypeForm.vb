''' <summary>
''' Lets the user pick an expense type: each button opens its matching form, owned by DashboardForm,
''' only if it is not already visible, and then closes this picker. Escape also closes it.
''' </summary>
Public Class ExpenseTypeForm
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub ExpenseTypeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub IndirectExpenseButton_Click(sender As Object, e As EventArgs) Handles IndirectExpenseButton.Click
        ' Checking visibility first leaves a form that is already open as it is, rather than
        ' showing it again.
        If IndirectExpenseForm.Visible = False Then
            IndirectExpenseForm.Show(DashboardForm)
        End If
        Me.Close()
    End Sub

    Private Sub OtherExpenseButton_Click(sender As Object, e As EventArgs) Handles OtherExpenseButton.Click
        If ExpenseDetailsForm.Visible = False Then
            ExpenseDetailsForm.Show(DashboardForm)
        End If
        Me.Close()
    End Sub
End Class
