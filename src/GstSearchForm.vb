' Date-range picker that opens one of several GST report forms. The caller sets _reportType before
' showing it, and on load both pickers default to the current month. Search copies the chosen
' dates into the matching report form's _fromDate and _toDate, shows that form owned by this one,
' and hides this one.
Imports System.Data.SqlServerCe

Public Class GstSearchForm

    ''' <summary>
    ''' Chooses the branch in SearchButton_Click; an empty or unmatched value makes Search do
    ''' nothing.
    ''' </summary>
    Friend _reportType As String = String.Empty

    Private Sub GstSearchForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        FromPicker.Value = AppUtilities.GetFirstDayOfMonth(Now)                 'Setting fromdate 
        UptoPicker.Value = AppUtilities.GetLastDayOfMonth(Now)                  'Setting todate
    End Sub
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' Each branch uses the target form's default instance and acts only when that form is not
        ' already visible, so clicking again while a report is open neither reopens it nor hides
        ' this form. .Date drops the time of day from both pickers.
        Select Case _reportType
            Case "GSTR1"
#If False Then
                If Not frmGstr1.Visible Then

                    frmGstr1.mFromDate = FromPicker.Value.Date
                    frmGstr1.mToDate = UptoPicker.Value.Date
                    frmGstr1.Show(Me)

                    ' Hiding rather than closing keeps this form and its chosen dates alive behind
                    ' the owned report form.
                    Me.Hide()

                End If
#End If

            Case "GSTR3B"
                If Not GstrReportForm.Visible Then

                    GstrReportForm._fromDate = FromPicker.Value.Date
                    GstrReportForm._toDate = UptoPicker.Value.Date
                    GstrReportForm.Show(Me)

                    Me.Hide()

                End If

            Case "GSTSALECOMPATIBLE"
                If Not GstSalesReportForm.Visible Then

                    GstSalesReportForm._fromDate = FromPicker.Value.Date
                    GstSalesReportForm._toDate = UptoPicker.Value.Date
                    GstSalesReportForm.Show(Me)

                    Me.Hide()

                End If

            Case "GSTPURCHASECOMPATIBLE"

                If Not GstPurchaseReportForm.Visible Then
                    GstPurchaseReportForm._fromDate = FromPicker.Value.Date
                    GstPurchaseReportForm._toDate = UptoPicker.Value.Date
                    GstPurchaseReportForm.Show(Me)

                    Me.Hide()
                End If


            Case "GSTEXPENSECOMPATIBLE"

                If Not IndirectExpenseReport.Visible Then
                    IndirectExpenseReport._fromDate = FromPicker.Value.Date
                    IndirectExpenseReport._toDate = UptoPicker.Value.Date
                    IndirectExpenseReport.Show(Me)

                    Me.Hide()
                End If

        End Select
        
    End Sub

    Private Sub GstSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and marking the key handled stops any further processing of it.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
