''' <summary>
''' Offers four label buttons; each click stores a code from "0" to "3" in _selectedCode, sets the
''' result to OK and closes the form.
''' </summary>
Public Class BarcodeTemplateForm

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Stays empty unless one of the buttons is clicked.
    ''' </summary>
    Friend _selectedCode As String = String.Empty

    Private Sub BarcodeTemplateForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load work is delegated to NumericTypes.Execute, which receives the form, the sender and
        ' the event arguments.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub Labels65Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labels65Button.Click
        _selectedCode = "0"
        ' Set before Close so that ShowDialog returns OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Labels48Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labels48Button.Click
        _selectedCode = "1"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Labels24Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labels24Button.Click
        _selectedCode = "2"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Labels12Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labels12Button.Click
        _selectedCode = "3"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
