' Form that loads a store's chat-widget settings from a server when it opens and sends edited
' settings back when Save is clicked. Each direction builds a JSON body with JsonTextWriter and
' posts it with Basic authorization through WebRequest on its own BackgroundWorker. The result is
' then handled on the UI thread in RunWorkerCompleted. The download passes its result through
' dtdata and str_err; the upload reads its body from the json_data field and passes its result
' through storetransid and error_occured. SyncPanel is shown while either worker runs, and its
' VisibleChanged handler hides the options meanwhile.
Imports Newtonsoft.Json
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class WhatsAppWidgetForm
    ''' <summary>
    ''' Both requests send _storeId and _authToken. The download starts as soon as the form loads,
    ''' so whatever these hold at Load is what the first request carries.
    ''' </summary>
    Friend _storeId As String = String.Empty
    Friend _authToken As String = String.Empty
    ''' <summary>
    ''' Upload body, written by SaveButton_Click and read by UploadWorker_DoWork on the worker
    ''' thread.
    ''' </summary>
    Dim json_data As New StringBuilder
    ''' <summary>
    ''' Levels 0 and 1 block saving; any other value lets Save go on.
    ''' </summary>
    Friend _subscriptionLevel As Integer = 0

    ''' <summary>
    ''' Set on the worker thread when the download fails or lacks the expected marker, reset by
    ''' LoadData before each run, and read by DownloadWorker_RunWorkerCompleted.
    ''' </summary>
    Dim str_err As Boolean = False
    Private storagePath As String = String.Empty
    Private fileName As String = String.Empty

    Dim errmessage As Boolean = False
    ''' <summary>
    ''' Rows from the last successful download; a failed download exits before replacing it.
    ''' </summary>
    Private dtdata As New DataTable
    ''' <summary>
    ''' Raw text of the last upload response, searched for a success marker once the upload
    ''' completes.
    ''' </summary>
    Dim storetransid As String = String.Empty
    Dim error_occured As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmappconfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

#Region "Load Setup"
    ''' <summary>
    ''' The IsBusy check avoids a second RunWorkerAsync while a download runs, since
    ''' BackgroundWorker throws InvalidOperationException in that case.
    ''' </summary>
    Private Sub LoadData()
        If Not DownloadWorker.IsBusy Then
            SyncPanel.Visible = True
            str_err = False
            DownloadWorker.RunWorkerAsync()
        End If
    End Sub
#End Region

#Region "Live Data Loading"
    ''' <summary>
    ''' Runs on the download worker thread, so it touches no controls and reports only through
    ''' str_err and dtdata. Its request body goes into a local StringBuilder rather than the upload
    ''' field.
    ''' </summary>
    Private Sub LoadDatafromLive()
        Dim json_data As New StringBuilder
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(json_data))
            writer.Formatting = Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("AppName")
            writer.WriteValue("ZalvoVia" & AppInfo.Edition)
            writer.WritePropertyName("Key")
            writer.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            writer.WritePropertyName("StoreId")
            writer.WriteValue(_storeId)
            writer.WritePropertyName("tran_type")
            writer.WriteValue("widget.whatsapp.down")
            writer.WriteEndObject()
        End Using

        Dim response_data As String = String.Empty
        Try
            Dim _url As String = SignatureVerifier.FormatCode(10546224UI)
            Dim _Request As System.Net.WebRequest = System.Net.WebRequest.Create(_url)
            _Request.Method = "post"
            ' The token text is UTF-8 encoded and Base64 encoded after the "Basic " prefix, with
            ' no user:password splitting done here.
            _Request.Headers("Authorization") = "Basic " & System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_authToken))
            _Request.ContentType = "application/json"

            Dim arrJsonData As Byte() = System.Text.Encoding.UTF8.GetBytes(json_data.ToString())

            ' ContentLength is the UTF-8 byte count, not the character count, so multi-byte
            ' characters in any value are counted correctly.
            _Request.ContentLength = arrJsonData.Length

            Dim dataStream As System.IO.Stream = _Request.GetRequestStream()
            dataStream.Write(arrJsonData, 0, arrJsonData.Length)
            dataStream.Close()

            Using _Response As System.Net.WebResponse = _Request.GetResponse()
                dataStream = _Response.GetResponseStream()

                Dim _reader As New System.IO.StreamReader(dataStream)
                response_data = _reader.ReadToEnd()
                _reader.Close()
                dataStream.Close()
                _Response.Close()
            End Using
            ' A reply without this marker counts as a failure even when the HTTP call itself
            ' succeeded. The same marker is stripped before deserializing below.
            If Not response_data.Contains(SignatureVerifier.FormatCode(10527950UI)) Then
                str_err = True
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception here, including the WebException that GetResponse raises for error
            ' statuses, marks failure and leaves dtdata unchanged.
            str_err = True
            Exit Sub
        End Try
        dtdata = New DataTable
        ' The stripped text must be a JSON array of objects for Json.NET to build a DataTable. A
        ' parse failure here is outside the Try, so it reaches the completed handler as e.Error.
        dtdata = JsonConvert.DeserializeObject(Of DataTable)(response_data.Replace(SignatureVerifier.FormatCode(10527950UI), ""))
    End Sub

    Private Sub DownloadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles DownloadWorker.DoWork
        LoadDatafromLive()
    End Sub

    Private Sub DownloadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DownloadWorker.RunWorkerCompleted
        SyncPanel.Visible = False
        ' e.Error catches exceptions that escaped LoadDatafromLive's Try, such as a
        ' deserialization failure.
        If str_err OrElse e.Error IsNot Nothing Then
            MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Every row writes to the same controls, so with several rows the last row's non-null
        ' values win; null columns leave a control as it was.
        If dtdata IsNot Nothing AndAlso dtdata.Rows.Count > 0 Then
            For Each dr As DataRow In dtdata.Rows
                If dr("ChatWidgetText") IsNot DBNull.Value Then WidgetTextComboBox.Text = dr("ChatWidgetText").ToString
                If dr("ChatWidgetPhone") IsNot DBNull.Value Then PhoneTextBox.Text = dr("ChatWidgetPhone").ToString
                If Not dr.IsNull("EnableChatWidget") Then EnabledCheckBox.Checked = dr.Field(Of Boolean)("EnableChatWidget")
            Next
        End If
    End Sub
#End Region

#Region "Live Data Updating"

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The subscription check comes before the connectivity check and the confirmation prompt.
        If _subscriptionLevel = 0 Or _subscriptionLevel = 1 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not AppUtilities.IsInternetAvailable() Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to sync widget settings?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim widget_text As String = Trim(WidgetTextComboBox.Text)
        Dim widget_phone As String = Trim(PhoneTextBox.Text)
        Dim widget_enabled As Boolean = EnabledCheckBox.Checked

        ' An empty phone number after trimming shows the error icon and stops the save. The
        ' warning box appears only when the dashboard's ConfirmActions is true; otherwise the save
        ' stops silently.
        If widget_phone = String.Empty Then
            ErrorPhoneImage.Visible = True
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            ErrorPhoneImage.Visible = False
        End If

        ' JsonTextWriter appends to the StringBuilder, so clearing it first keeps an earlier body
        ' from being sent again.
        json_data.Clear()


        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(json_data))
            writer.Formatting = Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("AppName")
            writer.WriteValue("ZalvoVia" & AppInfo.Edition)
            writer.WritePropertyName("Key")
            writer.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            writer.WritePropertyName("StoreId")
            writer.WriteValue(_storeId)
            writer.WritePropertyName("tran_type")
            writer.WriteValue("widget.whatsapp.up")
            writer.WritePropertyName("ChatWidgetText")
            writer.WriteValue(widget_text)
            writer.WritePropertyName("ChatWidgetPhone")
            writer.WriteValue(widget_phone)
            writer.WritePropertyName("EnableChatWidget")
            ' A Boolean is written as a JSON true or false literal, not as text.
            writer.WriteValue(widget_enabled)
            writer.WriteEndObject()
        End Using
        ' While an upload is running, no second upload starts from this click.
        If Not UploadWorker.IsBusy Then
            SyncPanel.Visible = True
            UploadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub UploadWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles UploadWorker.DoWork
        ' Reset on each run so a failure from an earlier attempt does not carry over.
        error_occured = False
        Try
            Dim _url As String = SignatureVerifier.FormatCode(10546224UI)
            Dim _Request As System.Net.WebRequest = System.Net.WebRequest.Create(_url)
            _Request.Method = "post"
            _Request.Headers("Authorization") = "Basic " & System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_authToken))
            _Request.ContentType = "application/json"

            Dim arrJsonData As Byte() = System.Text.Encoding.UTF8.GetBytes(json_data.ToString())

            _Request.ContentLength = arrJsonData.Length
            Dim dataStream As System.IO.Stream = _Request.GetRequestStream()
            dataStream.Write(arrJsonData, 0, arrJsonData.Length)
            dataStream.Close()

            Using _Response As System.Net.WebResponse = _Request.GetResponse()
                dataStream = _Response.GetResponseStream()

                Dim _reader As New System.IO.StreamReader(dataStream)
                ' The whole reply is kept as text; success is judged in
                ' UploadWorker_RunWorkerCompleted.
                storetransid = _reader.ReadToEnd()
                _reader.Close()
                dataStream.Close()
                _Response.Close()
            End Using
        Catch ex As Exception
            error_occured = True
        End Try
    End Sub

    Private Sub UploadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UploadWorker.RunWorkerCompleted
        SyncPanel.Visible = False
        If error_occured = True Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Success needs a different marker from the one the download checks. Only then is
        ' DialogResult set to OK and the form closed; otherwise it stays open so the user can try
        ' again.
        If storetransid.Contains(SignatureVerifier.FormatCode(10361106UI)) Then
            MessageBox.Show("WhatsApp Widget Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

    Private Sub frmstoresetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to the owner when there is one and closes the form; e.Handled stops
        ' further handling of the key.
        If e.KeyCode = Keys.Escape Then
            ' Focus goes back to the owner only when this form has one.
            If Me.Owner IsNot Nothing Then
                Owner.Focus()
            End If
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub SyncPanel_VisibleChanged(sender As Object, e As EventArgs) Handles SyncPanel.VisibleChanged
        ' Hiding the options during a sync keeps Save and the fields out of reach until the
        ' worker's completed handler hides SyncPanel.
        If SyncPanel.Visible = True Then
            OptionsGroupBox.Visible = False
        Else
            OptionsGroupBox.Visible = True
        End If
    End Sub

#Region "General"
    Private Sub PhoneTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PhoneTextBox.KeyPress

        ' AppUtilities.IsNumericKeyAllowed decides which keys are accepted; setting e.Handled
        ' drops a rejected character before it reaches the text box.
        If Not AppUtilities.IsNumericKeyAllowed(CType(sender, TextBox), e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
#End Region

    Private Sub frmstorewhatsappconfig_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub

End Class
