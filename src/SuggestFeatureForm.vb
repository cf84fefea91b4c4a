''' <summary>
''' Backs a feature-suggestion form whose hint label shows only while the feature text box is empty,
''' and which closes when Escape is pressed.
''' </summary>
Public Class SuggestFeatureForm
    Private Sub SuggestFeatureForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

    End Sub

    Private Sub FeatureTextBox_TextChanged(sender As Object, e As EventArgs) Handles FeatureTextBox.TextChanged
        If FeatureTextBox.TextLength > 0 Then
            FeatureLabel.Visible = False
        Else
            FeatureLabel.Visible = True
        End If
    End Sub

    Private Sub SuggestFeatureForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Marking the key handled stops it from being passed on for further processing.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
