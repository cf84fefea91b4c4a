' Cancels the e-way bill linked to one sale invoice, both at a remote service and in the local SQL
' Server CE database. On load, GetData reads the newest 'Generated' e-way bill for _invoiceId from
' GSPDocRegister and shows its number and validity. The save handler checks rights, asks for
' confirmation, validates reason and remarks, then posts a JSON cancel request. When the reply
' contains "cancelDate", one transaction marks the register row Cancelled and clears the invoice's
' e-way bill fields. The caller must set _invoiceId before the form loads, and both methods share
' the con field, opening and closing it themselves.
Imports System.Net
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlServerCe

Public Class CancelEWayBillForm
    ''' <summary>
    ''' The connection is created once per form and reused by GetData and the save handler; each
    ''' opens it and closes it again before leaving.
    ''' </summary>
    Dim conString As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(conString)
    ''' <summary>
    ''' Set by the caller before the form is shown; if it is still empty at load, GetData closes the
    ''' form without querying.
    ''' </summary>
    Friend _invoiceId As String = String.Empty
    Friend _eWayBillNo As String = String.Empty
    ''' <summary>
    ''' Set to True as soon as the server reply is judged a success, before the local database
    ''' updates run.
    ''' </summary>
    Friend _isCancelled As Boolean = False
    ''' <summary>
    ''' Holds the validity text only when the column is not null; otherwise it stays Nothing and the
    ''' label shows just "Valid Till: ".
    ''' </summary>
    Dim Validity As Object
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmcancelewaybill_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Index 0 is treated by the save handler as "no reason chosen", so the form starts in that
        ' state.
        ReasonComboBox.SelectedIndex = 0
        GetData()
    End Sub

    Private Sub GetData()
        If _invoiceId = String.Empty Then
            Me.Close()
            Exit Sub
        End If

        con.Open()
        ' TOP 1 with ORDER BY ID DESC picks the latest generated row; with Generated rows of ID 5
        ' and 9 for the same invoice, row 9 supplies the number and validity.
        Dim query As String = "Select Top 1 EWayBillNo, EWayBillValidity from GSPDocRegister where LinkType = @LinkType and LinkId = @Id and EDocType = @EDocType and Status = 'Generated' order by ID DESC"
        Dim cmd As New SqlCeCommand(query, con)
        cmd.Parameters.AddWithValue("Id", _invoiceId)
        cmd.Parameters.AddWithValue("LinkType", "INVOICE")
        cmd.Parameters.AddWithValue("EDocType", "EWAY BILL")
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            ' Null columns leave the earlier defaults in place, so _eWayBillNo stays empty if the
            ' stored number is null.
            If reader("EWayBillNo") IsNot DBNull.Value Then _eWayBillNo = reader("EWayBillNo")
            If reader("EWayBillValidity") IsNot DBNull.Value Then Validity = reader("EWayBillValidity").ToString
        End If
        reader.Close()
        con.Close()
        EWayBillNoLabel.Text = "EWay Bill No.: " & _eWayBillNo
        ValidTillLabel.Text = "Valid Till: " & Validity
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The user needs the "View" right on global_allow_ewaybill to cancel.
        If UserRights.IsAllowed("global_allow_ewaybill", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to cancel E-Way Bill No.'{0}'?" & Environment.NewLine & Environment.NewLine & "This process may takes upto few minutes to complete", _eWayBillNo), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim hasError As Boolean = False
        ' Reason is checked before remarks so focus lands on the first invalid field; a field that
        ' is valid has its highlight reset to the window colour.
        If ReasonComboBox.SelectedIndex = 0 Then hasError = True : ReasonComboBox.Focus() : ReasonComboBox.BackColor = Color.LightSalmon Else ReasonComboBox.BackColor = SystemColors.Window
        If Trim(RemarksTextBox.Text) = "" Then
            RemarksTextBox.BackColor = Color.LightSalmon
            ' Remarks take focus only when the reason was valid, keeping focus on the earlier
            ' field.
            If hasError = False Then RemarksTextBox.Focus() : hasError = True
        Else
            RemarksTextBox.BackColor = SystemColors.Window
        End If

        If hasError Then
            ' The summary message appears only when DashboardForm.ConfirmActions is on; the
            ' highlights are shown either way.
            If My.Forms.DashboardForm.ConfirmActions Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' The request body is indented JSON; the reason is sent as the selected item itself, and
        ' the remarks are trimmed as in validation.
        Dim strJSON As New StringBuilder
        Using writer As New JsonTextWriter(New StringWriter(strJSON))
            writer.Formatting = Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("access_token")
            writer.WriteValue(My.Forms.DashboardForm.AppId)
            writer.WritePropertyName("userGstin")
            writer.WriteValue(ApiContext.UserGstin)
            writer.WritePropertyName("eway_bill_number")
            writer.WriteValue(_eWayBillNo)
            writer.WritePropertyName("reason_of_cancel")
            writer.WriteValue(ReasonComboBox.SelectedItem)
            writer.WritePropertyName("cancel_remark")
            writer.WriteValue(Trim(RemarksTextBox.Text))
            writer.WritePropertyName("data_source")
            writer.WriteValue("teldanex")
            writer.WriteEndObject()
        End Using
        Try
            Dim geturl = New SignatureVerifier
            ' The endpoint address comes from the eway_cancel member of SignatureVerifier.
            Dim webRequest As System.Net.WebRequest = System.Net.WebRequest.Create(geturl.eway_cancel)
            webRequest.Method = "post"
            webRequest.Headers.Add("tran_type", "CANCEL_EWAY")
            webRequest.ContentType = " application/json"
            ' ContentLength is the UTF-8 byte count, not the character count, so non-ASCII remarks
            ' are sized correctly.
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(strJSON.ToString())
            webRequest.ContentLength = byteArray.Length
            Dim dataStream As Stream = webRequest.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            Dim webResponse As WebResponse = webRequest.GetResponse()
            Dim readStream As Stream = webResponse.GetResponseStream()
            Dim objReader As StreamReader = New StreamReader(readStream)
            Dim dataStr As String = objReader.ReadToEnd()
            objReader.Close()
            readStream.Close()
            webResponse.Close()
            ' A reply that is not valid JSON throws here and ends in the outer Catch, leaving the
            ' form open.
            Dim serobj As JObject = JObject.Parse(dataStr)
            ' Success is decided by the text "cancelDate" appearing anywhere in the raw reply, not
            ' by reading a particular field.
            If dataStr.Contains("cancelDate") Then
                _isCancelled = True
                ' DialogResult is OK from this point even if the local updates below fail and
                ' return early.
                DialogResult = DialogResult.OK
                Dim ErrorDetails As String = String.Empty
                Dim trans As SqlCeTransaction
                Dim query As String
                con.Open()
                trans = con.BeginTransaction
                'Update to Registry
                ErrorDetails = String.Empty
                ' Matching on EWayBillNo as well as the invoice link limits the change to the bill
                ' that was just cancelled.
                query = "Update GSPDocRegister SET Status = @Status WHERE LinkType = @LinkType and LinkId = @Id and EDocType = @EDocType and EWayBillNo = @EWayBillNo"
                Using cmd As New SqlCeCommand
                    cmd.Transaction = trans
                    With cmd
                        .Connection = con
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@Id", _invoiceId)
                        .Parameters.AddWithValue("@LinkType", "INVOICE")
                        .Parameters.AddWithValue("@EDocType", "EWAY BILL")
                        .Parameters.AddWithValue("@Status", "Cancelled")
                        .Parameters.AddWithValue("@EWayBillNo", _eWayBillNo)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            Dim rollbackmsg As String = ex1.ToString()
                            DatabaseLogging.LogEvent(rollbackmsg.Substring(0, 250), "Error", "EInv Cancel 0 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try
                        ' After a successful rollback the connection is closed before reporting,
                        ' so the next attempt can open it again.
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim errormsg As String = ex.ToString()
                        DatabaseLogging.LogEvent(errormsg.Substring(0, 250), "Error", "EInv Cancel 0")
                        Return
                    End Try
                End Using

                ErrorDetails = String.Empty
                'Update to Invoice
                query = "Update SaleInvoices SET EWayBillNo = @EWayBillNo, EWayBillGenerated = @EWayBillGenerated WHERE Id = @Id"
                Using cmd As New SqlCeCommand
                    cmd.Transaction = trans
                    With cmd
                        .Connection = con
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@Id", _invoiceId)
                        ' DBNull.Value stores SQL NULL rather than an empty string.
                        .Parameters.AddWithValue("@EWayBillNo", DBNull.Value)
                        .Parameters.AddWithValue("@EWayBillGenerated", False)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            Dim rollbackmsg As String = ex1.ToString()
                            DatabaseLogging.LogEvent(rollbackmsg.Substring(0, 250), "Error", "EWay Cancel 0 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dim errormsg As String = ex.ToString()
                        DatabaseLogging.LogEvent(errormsg.Substring(0, 250), "Error", "EWay Cancel 0")
                        Return
                    End Try
                End Using

                ' Commit runs only when both updates succeeded; CommitMode.Immediate writes the
                ' changes to the database file at once instead of deferring the flush.
                trans.Commit(CommitMode.Immediate)
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                MessageBox.Show(String.Format("E-Way Bill No.{0} Cancelled Successfully", _eWayBillNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' A rejected cancel is expected to carry results.message; "||" separators become
                ' line breaks, so "A||B" is shown as two lines under the heading.
                Dim errtext As String = serobj.SelectToken("results").SelectToken("message").ToString
                errtext = "Unable to cancel e-way bill due to following reasons:" & Environment.NewLine & errtext.Replace("||", Environment.NewLine)
                MessageBox.Show(errtext, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' Any failure in the request, reading the reply or the parsing lands here; the cursor
            ' is reset and the form stays open for another try.
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Cursor = Cursors.Default
        ' Reached after a success or a server rejection; the form closes in both cases.
        Me.Close()
    End Sub

    Private Sub frmcancelewaybill_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving.
        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True
    End Sub
    Private Sub frmcancelewaybill_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Shift+Enter moves focus backwards; Exit Sub stops the plain Enter test below from also
        ' firing and sending a forward Tab.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso e.KeyChar = ControlChars.Cr Then SendKeys.Send("+{TAB}") : e.Handled = True : Exit Sub
        If e.KeyChar = ControlChars.Cr Then SendKeys.Send("{TAB}") : e.Handled = True
    End Sub
End Class
