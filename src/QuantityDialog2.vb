' Asks for a quantity of the product selected on BillingForm2, shows that product's stock balance,
' and writes the entered amount as a string to DashboardForm.DocumentType. On load the product's
' UoM is read from ProductMaster. Weight or volume units set measure and show a second box for
' grams or millilitres; other units hide that row and shrink the form. Key handlers filter input,
' and Enter either moves to the gram box or presses OK. OK merges both boxes into one value.
Imports System.Data.SqlServerCe
Public Class QuantityDialog2
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Form-level connection used only by stock, which opens and closes it around its single query.
    ''' </summary>
    Dim con As String = BillingData.GetConnectionString()
    Dim SqlCon As SqlCeConnection = New SqlCeConnection(con)
    Dim number As String = String.Empty
    ''' <summary>
    ''' Set by stock on load and read by the quantity box's Enter handler.
    ''' </summary>
    Dim measure As Boolean = False
    Private Sub frmselectqty_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs stock before the quantity box gets its initial value, so the gram row and labels
        ' are already set when the user first types.
        stock(My.Forms.BillingForm2.ProductsTable.Rows(My.Forms.BillingForm2.SelectedProductIndex).Item("Id").ToString())
        StockLabelControl.Text = "Available Stock : " & AppUtilities.FormatAmount(BillingData.GetItemStockBalance(My.Forms.BillingForm2.ProductsTable.Rows(My.Forms.BillingForm2.SelectedProductIndex).Item("Id").ToString()))
        QuantityBox.Text = "1"
    End Sub
    ''' <summary>
    ''' The id parameter is reused to hold the UoM text, which becomes empty when no row matches or
    ''' the column is null.
    ''' </summary>
    Sub stock(ByVal id As String)
        SqlCon.Open()
        Dim getuom As String = "Select UoM from ProductMaster where Id = @Id"
        Dim u As New SqlCeCommand(getuom, SqlCon)
        u.Parameters.AddWithValue("@Id", id)
        Dim d As SqlCeDataReader = u.ExecuteReader
        If d.Read Then
            If Not d.Item("UoM") Is DBNull.Value Then
                id = d.Item("UoM").ToString()
            Else
                id = String.Empty
            End If
        Else
            id = String.Empty
        End If
        d.Close()
        SqlCon.Close()
        ' Units are matched by substring here and below, so a unit such as "kg pack"
        ' shows the gram row with kg/gm labels.
        If Not id.ToLower.Contains("kgs") And Not id.ToLower.Contains("kg") And Not id.ToLower.Contains("ltr") And Not id.ToLower.Contains("klr") Then
            GramBox.Visible = False
            KgLabelControl.Visible = False
            GmLabelControl.Visible = False
            Me.Height = 92
            measure = False
        Else
            measure = True
            ' Select Case True runs only the first case whose expression is True, so a unit
            ' containing both "kg" and "ltr" gets kg/gm labels.
            Select Case True
                Case id.ToLower.Contains("kgs"), id.ToLower.Contains("kg")
                    KgLabelControl.Text = "kg"
                    GmLabelControl.Text = "gm"
                Case id.ToLower.Contains("ltr"), id.ToLower.Contains("klr")
                    KgLabelControl.Text = "kl"
                    GmLabelControl.Text = "ml"
            End Select
        End If
    End Sub
    Private Sub txtqty1_TextChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
    Private Sub txtqty2_TextChanged(sender As Object, e As EventArgs) Handles GramBox.TextChanged
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
    Private Sub txtqty2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GramBox.KeyPress
        ' The gram box accepts only digits and control keys such as Backspace, with no decimal
        ' point.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub txtqty1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If
            ' A second dot is rejected, and the next check cannot also fire because it needs a
            ' digit.
            If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                ' With "1.234" the length is 5 and the dot sits at index 1, so 5 - 1 = 4 and a
                ' fourth decimal digit is refused.
                If QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub
    Private Sub frmselectqty_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub txtqty1_keydown(sender As Object, e As KeyEventArgs) Handles QuantityBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without a measured unit the gram box is hidden, so Enter confirms directly.
            If Not measure Then
                BtnOk.PerformClick()
            Else
                GramBox.Focus()
            End If
        End If
    End Sub
    Private Sub txtqty2_keydown(sender As Object, e As KeyEventArgs) Handles GramBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnOk.PerformClick()
        End If
    End Sub
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles BtnOk.Click

        ' Val reads the leading numeric part and gives 0 for empty text.
        Dim gram As Decimal = Val(GramBox.Text)

        If gram > 0 Then gram = gram / 1000

        ' With quantity "2" and gram "250", gram becomes 0.25 and number becomes "2.25".
        number = Val(QuantityBox.Text) + Math.Round(gram, 3)

        ' Whole results such as 3 are stored without a fractional part.
        If CInt(Val(number)) = Val(number) Then
            number = CInt(Val(number))
        End If
        ' Pads to three decimals: "2.25" becomes "2.250" and "2.5" becomes "2.500". The one-digit
        ' check comes second, so a padded value is not padded again.
        If number.Contains(".") Then
            If number.Length = number.IndexOf(".") + 3 Then
                number &= "0"
            End If
            If number.Length = number.IndexOf(".") + 2 Then
                number &= "00"
            End If
        End If

        My.Forms.DashboardForm.DocumentType = number
    End Sub
End Class
