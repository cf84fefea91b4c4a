''' <summary>
''' Loads and saves a store's map embed and latitude/longitude through one server endpoint, using
''' two background workers so the form stays responsive. On load, the download worker posts a
''' "store.location.down" request and fills the two text boxes from the returned table. Save
''' validates the boxes, writes a "store.location.up" JSON body into SQLBuilder, and starts the
''' upload worker, whose completion handler checks the reply for a marker string. Each worker passes
''' results to the UI thread only through form fields written in DoWork and read in
''' RunWorkerCompleted. StoreId and _apiCredentials are read as soon as the form loads, so they must
''' be set before it is shown.
''' </summary>
Public Class StoreLocationForm

    Friend StoreId As String = String.Empty
    ''' <summary>
    ''' Download failure flag, set by GetJsonData on the worker thread and read in
    ''' DownloadWorker_RunWorkerCompleted.
    ''' </summary>
    Dim iserror As Boolean = False
    Dim strTranstype As String = String.Empty
    ''' <summary>
    ''' Encoded as UTF-8, then Base64, into the Basic Authorization header of both requests.
    ''' </summary>
    Friend _apiCredentials As String = String.Empty
    Friend _rowIndex As Integer = 0
    ''' <summary>
    ''' Holds the upload JSON body, not SQL; it is built on the UI thread in SaveButton_Click and
    ''' read by UploadWorker_DoWork.
    ''' </summary>
    Dim SQLBuilder As New System.Text.StringBuilder
    ''' <summary>
    ''' Table parsed from the download reply; it keeps its previous contents when a download fails
    ''' before parsing.
    ''' </summary>
    Dim myjsonarray As New DataTable
    ''' <summary>
    ''' Raw upload reply body, inspected for the success marker after the upload worker finishes.
    ''' </summary>
    Dim strjsonresult As String = String.Empty
    ''' <summary>
    ''' Upload failure flag, reset at the start of every upload run.
    ''' </summary>
    Dim booWarning As Boolean = False

    Private Sub StoreLocationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RunBackgroundWorkerDownload()
    End Sub

    Private Sub RunBackgroundWorkerDownload()
        ' RunWorkerAsync throws if the worker is already running, so a second start is skipped
        ' instead.
        If DownloadWorker.IsBusy <> True Then
            SyncPanel.Visible = True
            ' Cleared so a failure from an earlier run is not reported again.
            iserror = False
            DownloadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub GetJsonData()

        Dim jsonstringbuilder As New System.Text.StringBuilder

        ' The request body has four properties: AppName, Key, StoreId and tran_type
        ' "store.location.down".
        Using jsonwriter As Newtonsoft.Json.JsonWriter = New Newtonsoft.Json.JsonTextWriter(New System.IO.StringWriter(jsonstringbuilder))
            jsonwriter.Formatting = Newtonsoft.Json.Formatting.Indented
            jsonwriter.WriteStartObject()
            jsonwriter.WritePropertyName("AppName")
            jsonwriter.WriteValue("ZalvoVia" + AppInfo.Edition)
            jsonwriter.WritePropertyName("Key")
            jsonwriter.WriteValue(SignatureVerifier.FormatCode(10360802UI))
            jsonwriter.WritePropertyName("StoreId")
            jsonwriter.WriteValue(StoreId)
            jsonwriter.WritePropertyName("tran_type")
            jsonwriter.WriteValue("store.location.down")
            jsonwriter.WriteEndObject()
        End Using

        Dim strresult As String = String.Empty
        'Create web request object
        Try
            ' The upload worker posts to this same endpoint; tran_type tells the two requests
            ' apart.
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(SignatureVerifier.FormatCode(10541333UI))
            request.Method = "post"
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_apiCredentials))
            request.ContentType = "application/json"
            Dim sendData() As Byte = System.Text.Encoding.UTF8.GetBytes(jsonstringbuilder.ToString)
            ' The length is the UTF-8 byte count, which can exceed the character count for
            ' non-ASCII text.
            request.ContentLength = sendData.Length

            'Create a writer object to get the response content stream
            Dim PostRequestStream As System.IO.Stream = request.GetRequestStream()
            ' The body must be fully written and the stream closed before GetResponse sends the
            ' request.
            PostRequestStream.Write(sendData, 0, sendData.Length)
            PostRequestStream.Close()

            'Create http web response by calling getResponse() method
            Using response As System.Net.WebResponse = request.GetResponse()
                PostRequestStream = response.GetResponseStream()
                'create a stream reader to read the response stream
                Dim reader As System.IO.StreamReader = New System.IO.StreamReader(PostRequestStream)
                'readToEnd() method moves the stream reader all the way through the response and returns the body content

                strresult = reader.ReadToEnd()
                reader.Close()
                PostRequestStream.Close()
                response.Close()
            End Using

            ' A reply counts as valid only if it contains the marker string; otherwise iserror is
            ' set and myjsonarray is left untouched.
            If strresult.Contains(SignatureVerifier.FormatCode(10527950UI)) Then

            Else
                iserror = True
                Exit Sub
            End If
        Catch ex As Exception
            ' Closing the response carried by a WebException releases its connection; any
            ' exception marks the download as failed.
            If TypeOf ex Is System.Net.WebException AndAlso DirectCast(ex, System.Net.WebException).Response IsNot Nothing Then DirectCast(ex, System.Net.WebException).Response.Close()
            iserror = True
            Exit Sub
        End Try


        myjsonarray = New DataTable
        ' The marker is stripped out and the rest must be a JSON array of objects. A parse
        ' exception here is outside the Try, so it reaches the completed handler as e.Error.
        myjsonarray = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(strresult.Replace(SignatureVerifier.FormatCode(10527950UI), ""))
    End Sub


    Private Sub DownloadWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DownloadWorker.DoWork
        GetJsonData()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it can update the controls directly.
    ''' </summary>
    Private Sub DownloadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DownloadWorker.RunWorkerCompleted
        SyncPanel.Visible = False
        If iserror = True OrElse e.Error IsNot Nothing Then
            MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Every row overwrites the text boxes, so with several rows the last one wins.
        If myjsonarray IsNot Nothing AndAlso myjsonarray.Rows.Count > 0 Then
            For Each rw As DataRow In myjsonarray.Rows
                ' The column names must match the server's spelling exactly, including
                ' "LocationLatitute".
                Dim storelat As String = If(Not rw.IsNull("LocationLatitute"), rw("LocationLatitute").ToString(), String.Empty)
                Dim storelng As String = If(Not rw.IsNull("LocationLongitude"), rw("LocationLongitude").ToString(), String.Empty)
                EmbedTextBox.Text = If(Not rw.IsNull("StoreLocation"), rw("StoreLocation").ToString(), String.Empty)

                ' If either coordinate is empty, LatLngTextBox keeps whatever text it already had.
                If storelat.Length > 0 And storelng.Length > 0 Then
                    LatLngTextBox.Text = storelat + "," + storelng
                End If

            Next
        End If
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim mystoremapstring As String = Trim(EmbedTextBox.Text)
        ' The embed markup is normalised before validation, so the empty check below sees the
        ' rewritten string.
        mystoremapstring = FixEmbedWidth(mystoremapstring)

        Dim mystorelocation As String = Trim(LatLngTextBox.Text)

        ' At least one of the two boxes must be filled; one alone is enough to save.
        If mystorelocation = String.Empty And mystoremapstring = String.Empty Then
            MessageBox.Show("Please enter values before syncing!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A non-empty location needs a comma separating latitude from longitude.
        If mystorelocation <> String.Empty And mystorelocation.Contains(",") = False Then
            MessageBox.Show("Invalid Store Location Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to update store location information?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Any answer other than No continues, and the dialog offers only Yes and No.
        If result <> DialogResult.No Then
            Dim mylatlng As String = String.Empty
            Dim mylng As String = String.Empty
            ' For example, "12.5, 77.3" splits into "12.5" and " 77.3", and the trim leaves
            ' "77.3". Parts after the second are ignored, and the latitude part is not trimmed, so
            ' "12.5 ,77.3" sends "12.5 ".
            If mystorelocation <> String.Empty And mystorelocation.Contains(",") = True Then
                Dim arrLocation() As String = mystorelocation.Split(","c)
                mylatlng = arrLocation(0)
                mylng = Trim(arrLocation(1))
            End If

            ' Clearing drops any body left over from an earlier save attempt before the new one is
            ' written into the same builder.
            SQLBuilder.Clear()
            Using jsonwriter As Newtonsoft.Json.JsonWriter = New Newtonsoft.Json.JsonTextWriter(New System.IO.StringWriter(SQLBuilder))
                jsonwriter.Formatting = Newtonsoft.Json.Formatting.Indented
                jsonwriter.WriteStartObject()
                jsonwriter.WritePropertyName("AppName")
                jsonwriter.WriteValue("ZalvoVia" + AppInfo.Edition)
                jsonwriter.WritePropertyName("Key")
                jsonwriter.WriteValue(SignatureVerifier.FormatCode(10360802UI))
                jsonwriter.WritePropertyName("StoreId")
                jsonwriter.WriteValue(StoreId)
                jsonwriter.WritePropertyName("tran_type")
                jsonwriter.WriteValue("store.location.up")
                ' Property names match the columns read after a download, so a saved location
                ' reads back into the same boxes.
                jsonwriter.WritePropertyName("LocationLatitute")
                jsonwriter.WriteValue(mylatlng)
                jsonwriter.WritePropertyName("LocationLongitude")
                jsonwriter.WriteValue(mylng)
                jsonwriter.WritePropertyName("StoreLocation")
                jsonwriter.WriteValue(mystoremapstring)
                jsonwriter.WriteEndObject()
            End Using

            ' The worker reads SQLBuilder only when DoWork runs, which is after the body above is
            ' complete.
            If UploadWorker.IsBusy <> True Then
                SyncPanel.Visible = True
                UploadWorker.RunWorkerAsync()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds the last "width" (a case-sensitive search) and replaces everything from there to the
    ''' end with fixed size and style attributes plus a closing iframe tag. For example, '&lt;iframe
    ''' src="m" width="600" height="450"&gt;&lt;/iframe&gt;' becomes '&lt;iframe src="m"
    ''' width="100%" height="230" ...&gt;&lt;/iframe&gt;'.
    ''' </summary>
    Public Function FixEmbedWidth(ByVal mapString As String) As String
        Dim mystring As String
        Dim index As Integer = mapString.LastIndexOf("width")
        ' A string with no "width" (-1), or one starting with it (0), is returned unchanged.
        If index > 0 Then
            mystring = mapString.Substring(0, index) & " width=""100%"" height=""230"" style=""border:0;"" allowfullscreen="""" loading=""lazy"" referrerpolicy=""no-referrer-When-downgrade""></iframe>"
        Else
            mystring = mapString
        End If

        Return mystring
    End Function
    Private Sub UploadWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles UploadWorker.DoWork
        ' Reset before each run so only this upload's outcome is reported.
        booWarning = False
        Try
            'Create web request object
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(SignatureVerifier.FormatCode(10541333UI))
            request.Method = "post"
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_apiCredentials))
            request.ContentType = "application/json"
            ' Sends the body SaveButton_Click built before it started this worker.
            Dim sendData() As Byte = System.Text.Encoding.UTF8.GetBytes(SQLBuilder.ToString)
            request.ContentLength = sendData.Length

            'Create a writer object to get the response content stream
            Dim PostRequestStream As System.IO.Stream = request.GetRequestStream()
            PostRequestStream.Write(sendData, 0, sendData.Length)
            PostRequestStream.Close()

            'Create http web response by calling getResponse() method
            Using response As System.Net.WebResponse = request.GetResponse()
                PostRequestStream = response.GetResponseStream()
                'create a stream reader to read the response stream
                Dim reader As System.IO.StreamReader = New System.IO.StreamReader(PostRequestStream)
                'readToEnd() method moves the stream reader all the way through the response and returns the body content

                strjsonresult = reader.ReadToEnd()
                reader.Close()
                PostRequestStream.Close()
                response.Close()
            End Using
        Catch ex As Exception
            If TypeOf ex Is System.Net.WebException AndAlso DirectCast(ex, System.Net.WebException).Response IsNot Nothing Then DirectCast(ex, System.Net.WebException).Response.Close()
            ' Any failure, including a connection error or an HTTP error status, is reported as
            ' the same generic error.
            booWarning = True
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the upload, whether it succeeded or failed.
    ''' </summary>
    Private Sub UploadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UploadWorker.RunWorkerCompleted
        SyncPanel.Visible = False

        If booWarning = True Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Success is judged only by the reply containing this marker; an unreachable server is
        ' handled separately through booWarning above.
        If strjsonresult.Contains(SignatureVerifier.FormatCode(10361106UI)) Then
            MessageBox.Show("Store Map Location Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A caller that opened the form with ShowDialog gets OK only after a successful save.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub StoreLocationForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Focus goes back to the owning window before this form closes.
            If Not Me.Owner Is Nothing Then
                Owner.Focus()
            End If
            Me.Close()
            ' Marked handled so the Escape key is not processed any further.
            e.Handled = True
        End If
    End Sub

    Private Sub SyncPanel_VisibleChanged(sender As Object, e As EventArgs) Handles SyncPanel.VisibleChanged
        ' The input group is hidden while a request runs, so the boxes cannot be edited and Save
        ' cannot be pressed until the worker finishes.
        If SyncPanel.Visible = True Then
            StoreGroup.Visible = False
        Else
            StoreGroup.Visible = True
        End If
    End Sub

    Private Sub StoreLocationForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub

End Class
