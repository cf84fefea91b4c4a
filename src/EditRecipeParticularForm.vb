' Edits the quantity and description of one ingredient row held in the recipe form's ingredients
' table. On load, the row at RowIndex fills the controls. Saving writes the trimmed values back
' into that same row, redraws the recipe grid and closes. Key handlers limit what the quantity box
' accepts, and let Escape close the form and Ctrl+S save it.
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Public Class EditRecipeParticularForm
    Dim _ConString As String = BillingData.GetConnectionString()

    Dim cn As New SqlCeConnection(_ConString)
    Dim IsClose As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Dim ButtonClick As Boolean = False
    ''' <summary>
    ''' Position of the edited row in the recipe form's ingredients table; DisplayData reads it on
    ''' load, so it must point at an existing row by then.
    ''' </summary>
    Friend RowIndex As Integer = 0


    Private Sub frmeditrecipeparticular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        DisplayData()

    End Sub
    Private Sub DisplayData()
        ProductNameLabel.Text = My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("ItemName").ToString
        ' The name also goes into a tooltip so a long name stays readable.
        ToolTipHelper.SetToolTip(ProductNameLabel, My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("ItemName").ToString)
        UomTextBox.Text = My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("UoM").ToString
        QuantityTextBox.Text = My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("Qty").ToString
        DescriptionTextBox.Text = My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("Description").ToString
    End Sub
    Private Sub btnsavelot_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim Qtys As String = ""
        Dim descrips As String = ""

        Qtys = Trim(QuantityTextBox.Text)
        descrips = Trim(DescriptionTextBox.Text)

        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show(String.Format("Are you sure to update particular?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' Val turns empty or non-numeric text into 0, so "", "0" and "0.00" all count as a missing
        ' quantity and leave the row unchanged.
        If Qtys = "" OrElse Val(Qtys) = 0 Then


            If Qtys = "" OrElse Val(Qtys) = 0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If
            ' The warning and early exit happen only when confirmations are enabled; otherwise the
            ' error icon alone marks the field.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


        Else
            QuantityErrorIcon.Visible = False
            ' Quantity is stored as the trimmed text; only quantity and description are written
            ' back, and the row's unit is left as it was.
            My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("Qty") = Qtys
            My.Forms.AddRecipeForm._ingredientsTable.Rows(RowIndex).Item("Description") = descrips

            My.Forms.AddRecipeForm.RefreshIngredientsGrid()
            Me.Close()
            Return
        End If


    End Sub


    Private Sub OnlyNumeric2(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar <> "."c) Then
                e.Handled = True
                Exit Sub
            End If

            If QuantityTextBox.Text.Contains(".") And e.KeyChar = "."c Then
                e.Handled = True
            End If
            ' Length minus the point's index is 4 once three decimals exist: for "1.234", 5 - 1 =
            ' 4, so a fourth digit is rejected. The count uses the whole text, not the caret
            ' position.
            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            ' Whole-number mode lets only digits and control keys such as Backspace through.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True

            End If
        End If
    End Sub

    Private Sub frmeditrecipeparticular_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' PerformClick runs the same confirmation and validation as a mouse click.
            Me.SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmeditrecipeparticular_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        IsClose = True
    End Sub

End Class
