' Computes an area-based quantity from length, width and count text, and optionally writes a
' unit-labelled size description into the delivery note's product fields.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Web

Partial Public Class DeliveryNoteForm
    Inherits Form

#Region "Auto Fill Dimensions"

    Friend Sub UpdateDimensionsText(ByVal lengthValue As String, ByVal widthValue As String, ByVal quantity As String, ByVal showDescription As Boolean)

        ' Both dimensions must be non-blank; a blank quantity still passes, and Val then gives 0,
        ' so the quantity becomes 0.
        If Trim(lengthValue) <> "" And Trim(widthValue) <> "" Then

            ' Val reads the leading number of each string, e.g. "12", "3.5", "2" gives 84, rounded
            ' to two places before formatting.
            QtyTextBox.Text = AppUtilities.FormatAmount(Math.Round(Val(lengthValue) * Val(widthValue) * Val(quantity), 2))

            If showDescription Then

                ' Unit codes match exactly; any other unit text, including blank, falls to the
                ' unlabelled form.
                Select Case UnitComboBox.Text
                    Case "SQF"

                        ProductDescriptionTextBox.Text = "Dimension/Size : " & lengthValue & " FT x " & widthValue & " FT   Quantity : " & quantity

                    Case "SQY"

                        ProductDescriptionTextBox.Text = "Dimension/Size : " & lengthValue & " YARD x " & widthValue & " YARD   Quantity : " & quantity

                    Case "SQM"

                        ProductDescriptionTextBox.Text = "Dimension/Size : " & lengthValue & " METRE x " & widthValue & " METRE   Quantity : " & quantity

                    Case Else

                        ProductDescriptionTextBox.Text = "Dimension/Size : " & lengthValue & " x " & widthValue & "   Quantity : " & quantity

                End Select
            Else
                ' With the description off, any earlier text is cleared rather than kept.
                ProductDescriptionTextBox.Text = ""
            End If

            QtyTextBox.Focus()
        End If

    End Sub

#End Region

End Class
