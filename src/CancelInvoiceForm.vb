' Shows the e-invoice acknowledgement of one invoice on a cancellation form. Callers set
' _invoiceId before showing it; on load the form selects the first reason and reads the invoice's
' GSPDocRegister row into the fields and labels. Enter and Shift+Enter move focus between
' controls.
Imports System.Data.SqlServerCe

Public Class CancelInvoiceForm

    Dim connString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection for the form, opened and closed inside GetEInvDetails.
    ''' </summary>
    Dim conn As SqlCeConnection = New SqlCeConnection(connString)

    ''' <summary>
    ''' If still empty when the form loads, the form closes itself.
    ''' </summary>
    Friend _invoiceId As String = String.Empty
    Friend _ackNo As String = String.Empty
    Dim eInvIRN As String = String.Empty
    Friend _isCancelled As Boolean = False

    Dim eInvAckDate As String = String.Empty
    ''' <summary>
    ''' Nothing gives Date.MinValue, which stays if the row or column is missing.
    ''' </summary>
    Dim TranDate As Date = Nothing


    Private Sub frmcanceleinvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ReasonComboBox.SelectedIndex = 0
        GetEInvDetails()
    End Sub

    Private Sub GetEInvDetails()

        If _invoiceId = String.Empty Then
            Me.Close()
        Else
            conn.Open()
            Dim sql As String = "Select EInvAckNo, EInvAckDate, EInvIRN, TranDate from GSPDocRegister where LinkType = @LinkType and LinkId = @Id and EDocType = @EDocType"
            Dim ExeQuery As SqlCeCommand = New SqlCeCommand(sql, conn)
            ExeQuery.Parameters.AddWithValue("Id", _invoiceId)
            ExeQuery.Parameters.AddWithValue("LinkType", "INVOICE")
            ExeQuery.Parameters.AddWithValue("EDocType", "EINVOICE")
            Dim dr As SqlCeDataReader = ExeQuery.ExecuteReader()

            ' Only the first matching row is used; with no row, the labels show just their
            ' prefixes.
            If dr.Read() Then
                ' Each column is checked for DBNull separately, so a null column leaves its field
                ' at the default.
                If (dr("EInvAckNo") IsNot DBNull.Value) Then
                    _ackNo = dr("EInvAckNo").ToString
                End If
                If (dr("EInvAckDate") IsNot DBNull.Value) Then
                    eInvAckDate = dr("EInvAckDate").ToString
                End If
                If (dr("EInvIRN") IsNot DBNull.Value) Then
                    eInvIRN = dr("EInvIRN").ToString
                End If
                If (dr("TranDate") IsNot DBNull.Value) Then
                    ' CDate parses the text with the current culture's date format.
                    TranDate = CDate(dr("TranDate").ToString)
                End If
            End If
            ' The reader is closed before the connection.
            dr.Close()
            conn.Close()

            AckNoLabel.Text = "Ack. No.: " & _ackNo
            GeneratedOnLabel.Text = "Generated On: " & eInvAckDate
        End If

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

#If False Then
        Call New SaveeInvoice().CancelEInvoice(_invoiceId)
#End If

    End Sub

    Private Sub frmcanceleinvoice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Shift+Enter sends Shift+Tab to move back; a plain Enter sends Tab.
        If ((Control.ModifierKeys And Keys.Shift) = Keys.Shift) And (e.KeyChar = ControlChars.Cr) Then
            SendKeys.Send("+{TAB}") ' move to previous control
            e.Handled = True
        ElseIf (e.KeyChar = ControlChars.Cr) Then
            SendKeys.Send("{TAB}") 'move to next control
            e.Handled = True
        End If
    End Sub


End Class
