' Modal passcode prompt that accepts input only when it matches DashboardForm's ApprovalCode.
' Input is trimmed and entries shorter than four characters are rejected before any comparison. A
' match sets DialogResult to OK, which closes the dialog for the caller to read. A mismatch clears
' the box and warns the user. Pressing Enter submits, and the eye button toggles masking.
Imports System.Windows.Forms

Public Class PasscodeForm

#Region " Form Handlers "

    Private Sub SubmitButton_Click(sender As Object, e As EventArgs) Handles SubmitButton.Click
        Dim Str As String = Trim(PasscodeBox.Text)
        ' For example, " 12 " trims to "12", which has length 2, so it is cleared and refused.
        If Str = "" OrElse Str.Length < 4 Then
            PasscodeBox.Text = ""
            PasscodeBox.Focus()
            MessageBox.Show("Enter Valid Passcode", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        ' The code is read from the DashboardForm default instance.
        If Str = My.Forms.DashboardForm.ApprovalCode Then
            DialogResult = DialogResult.OK
        Else
            PasscodeBox.Text = ""
            PasscodeBox.Focus()
            MessageBox.Show("Enter Valid Passcode", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

    Private Sub PasscodeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PasscodeBox.Focus()
    End Sub

    Private Sub PasscodeBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PasscodeBox.KeyDown
        ' Enter goes through PerformClick so it uses the same validation as the button.
        If e.KeyCode = Keys.Enter Then SubmitButton.PerformClick()
    End Sub

    Private Sub PrivacyButton_Click(sender As Object, e As EventArgs) Handles PrivacyButton.Click
        If PasscodeBox.UseSystemPasswordChar = True Then
            PasscodeBox.UseSystemPasswordChar = False
            PrivacyButton.Image = ImageResources.IconEyeClose24
        Else
            PasscodeBox.UseSystemPasswordChar = True
            PrivacyButton.Image = ImageResources.IconEyeOpen24
        End If
    End Sub

End Class
