' Lets the user view, replace or remove one category image and sync it with a server through two
' BackgroundWorkers. When the form is shown, DownloadWorker posts a JSON request with the store
' and category ids, parses the reply into a DataTable and fetches the named JPEG; its completed
' handler then shows the image, the placeholder or an error. The select and remove buttons change
' the picture box and set IsImageChanged or IsImageDeleted. The save button turns those flags into
' a one-row table serialized to JSON, and UploadWorker posts it and reports the server's answer.
' Both workers show SyncPanel while running, which hides SyncGroupBox.
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Drawing.Imaging

Public Class CategoryImageSyncForm
    ''' <summary>
    ''' Store and category ids are read by the download that starts in the Shown handler, so the
    ''' caller has to set them before showing the form.
    ''' </summary>
    Friend _storeId As String = String.Empty
    Friend _categoryId As String = String.Empty
    ''' <summary>
    ''' True means the download failed: an exception, a reply without "info :", or an empty table.
    ''' It is not an indication of success.
    ''' </summary>
    Private itemsyncstatus As Boolean = False
    Private imgresult As Integer = 0
    ''' <summary>
    ''' Set to False only when the reply contains "000". The completed handler then tells the user
    ''' to sync the category before uploading.
    ''' </summary>
    Private IsLiveSync As Boolean = True
    Friend _statusCode As Integer = 0
    Friend _authToken As String = String.Empty
    ''' <summary>
    ''' IsImageChanged and IsImageDeleted are set by the select and remove buttons. The save button
    ''' turns them into the "Add", "Delete" or "n/a" status it sends.
    ''' </summary>
    Private IsImageChanged As Boolean = False
    Private IsImageDeleted As Boolean = False
    Private image1 As Image
    Private imgname1 As String = String.Empty
    ''' <summary>
    ''' JSON for the one-row table, built on the UI thread in the save handler. UploadWorker reads
    ''' it later as the SyncData value.
    ''' </summary>
    Private resultupdate2 As String = String.Empty
    Private resultupdate As String = String.Empty
    ''' <summary>
    ''' Written by the upload DoWork handler and read by its completed handler, which runs after
    ''' DoWork ends.
    ''' </summary>
    Private IsResultError As Boolean = False

    Private Sub frmstoreitemimagesync_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' RunWorkerAsync throws if the worker is still running, so it is only started when idle.
        If DownloadWorker.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncPanel.Visible = True
            ' Cleared before each run, because only failure paths set it to True.
            itemsyncstatus = False
            DownloadWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' This runs on the DownloadWorker thread, so it touches no controls. Results pass to
    ''' DownloadWorker_RunWorkerCompleted only through itemsyncstatus, IsLiveSync, imgname1 and image1.
    ''' </summary>
    Private Sub downloadcategoryimage()
        Dim sBuilder As New StringBuilder()
        Using sWriter As JsonWriter = New JsonTextWriter(New StringWriter(sBuilder))
            sWriter.Formatting = Formatting.Indented
            sWriter.WriteStartObject()
            sWriter.WritePropertyName("AppName")
            sWriter.WriteValue("ZalvoVia" + AppInfo.Edition)
            sWriter.WritePropertyName("Key")
            sWriter.WriteValue("<API_KEY>")
            sWriter.WritePropertyName("StoreId")
            sWriter.WriteValue(_storeId)
            sWriter.WritePropertyName("tran_type")
            sWriter.WriteValue("category.image.down")
            sWriter.WritePropertyName("CatId")
            sWriter.WriteValue(_categoryId)
            sWriter.WriteEndObject()
        End Using

        Dim result As String = String.Empty
        ' Defaults to True so only an explicit "000" reply marks the category as not yet online.
        IsLiveSync = True
        Dim table As DataTable
        Try

            ' Create the web request
            Dim request As WebRequest = WebRequest.Create("https://server.example/pServer/proc.php")
            request.Method = "post"
            ' The Basic credential is the Base64 of the UTF-8 bytes of _authToken as given, with
            ' no user:password split added here.
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_authToken))
            request.ContentType = "application/json"

            Dim byteArray As Byte()
            ' Convert the string into a byte array
            byteArray = Encoding.UTF8.GetBytes(sBuilder.ToString())

            ' Set the ContentLength property of the WebRequest
            request.ContentLength = byteArray.Length

            ' Get the request stream
            Dim dataStream As Stream = request.GetRequestStream()
            Try
                ' Write the data to the request stream
                dataStream.Write(byteArray, 0, byteArray.Length)
            Finally
                ' Close the Stream object
                dataStream.Close()
            End Try

            ' Get the response
            Dim response As WebResponse = request.GetResponse()
            Try
                ' Get the stream containing the content returned by the server
                dataStream = response.GetResponseStream()
                ' Open the stream using a StreamReader for easy access
                Using reader As New StreamReader(dataStream)
                    ' Read the content
                    result = reader.ReadToEnd()
                End Using
            Finally
                ' Clean up the streams
                response.Close()
            End Try

            ' A reply without the "info :" marker counts as a connection failure, and no table
            ' parsing is attempted.
            If result.Contains("info :") = False Then
                itemsyncstatus = True
                Exit Sub
            End If

            ' Checked only after "info :" is found, so a reply such as "info : 000" ends with
            ' IsLiveSync False and itemsyncstatus still False.
            If result.Contains("000") Then
                IsLiveSync = False
                Exit Sub
            End If

        Catch ex As Exception
            ' Any network or read exception is reported through itemsyncstatus rather than
            ' e.Error.
            itemsyncstatus = True
            Exit Sub
        End Try

        ' This lies outside the Try, so bad JSON throws out of DoWork and reaches the completed
        ' handler as e.Error. For example, "info :[{"Type":"Image1","Value":"abc"}]" yields one
        ' row, and imgname1 becomes "abc".
        table = JsonConvert.DeserializeObject(Of DataTable)(result.Replace("info :", ""))
        If table.Rows.Count > 0 Then

            ' Rows whose Type is not "Image1", or whose value is DBNull, are skipped. If several
            ' Image1 rows exist, the last non-null one wins.
            For Each row As DataRow In table.Rows
                If row("Type") IsNot DBNull.Value Then
                    Dim type1 As String = row("Type").ToString
                    If type1 = "Image1" Then
                        If row("Value") IsNot DBNull.Value Then
                            imgname1 = row("Value").ToString()

                        End If
                    End If
                End If
            Next
            ' The image fetch is also outside the Try, so a failed download surfaces as e.Error.
            If imgname1 <> String.Empty Then
                image1 = DownloadImage("https://store.example/store/storeimgcoll/" + imgname1 + ".jpg")
            End If

        Else
            ' A table with no rows is treated like a failed connection.
            itemsyncstatus = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the URL with WebClient and decodes the stream as an image. Any request or decode
    ''' exception propagates to the caller.
    ''' </summary>
    Public Function DownloadImage(ByVal url As String) As Image
        Dim yes As Image
        Dim WC As New WebClient
        yes = Image.FromStream(WC.OpenRead(url))
        Return yes
    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread, and unhandled exceptions here become e.Error in the completed
    ''' handler.
    ''' </summary>
    Private Sub sync_downloaditem(ByVal sender As Object, e As DoWorkEventArgs) Handles DownloadWorker.DoWork
        downloadcategoryimage()
    End Sub

    Private Sub DownloadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DownloadWorker.RunWorkerCompleted
        ' The form may already be disposed if it was closed while the worker ran, so no controls
        ' are touched then.
        If Me.IsDisposed Then Exit Sub
        SyncPanel.Visible = False
        ' Failures are checked first, then the not-online case, and only then is the image shown.
        If itemsyncstatus OrElse e.Error IsNot Nothing Then
            MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsLiveSync = False Then
            MessageBox.Show("It seems that category is yet to be synced online. Before uploading image please sync category first!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An empty imgname1 means the server listed no image, so the placeholder label is shown
        ' instead of the picture box.
        If imgname1 <> String.Empty Then
            Image1PictureBox.BackgroundImage = image1
            Image1PictureBox.Visible = True
            PlaceholderLabel.Visible = False
        Else
            Image1PictureBox.Visible = False
            PlaceholderLabel.Visible = True
        End If
    End Sub
    '________________________________________________________________________________________________________
    Private Sub btnremove1_Click(sender As Object, e As EventArgs) Handles RemoveImageButton.Click
        ' Marks the image for deletion and clears IsImageChanged, so a later save sends "Delete"
        ' unless a new image is picked.
        Image1PictureBox.BackgroundImage = ImageResources.IconLogoPlaceholderNew
        Image1PictureBox.Visible = False
        PlaceholderLabel.Visible = True
        IsImageDeleted = True
        IsImageChanged = False
    End Sub
    Private Sub btnselect1_Click(sender As Object, e As EventArgs) Handles SelectImageButton.Click
        Dim savefile As New OpenFileDialog()
        savefile.Filter = "JPEG|*.jpg;*.jpeg|PNG|*.png|Bitmap|*.bmp"
        If (savefile.ShowDialog <> Windows.Forms.DialogResult.Cancel) Then
            Try
                Dim imgtst As New Bitmap(savefile.FileName)
                ' Either side under 1000 pixels counts as low resolution. For example, 1200x800
                ' triggers the prompt because the height is below 1000.
                Dim isLowResolution As Boolean = imgtst.Width < 1000 OrElse imgtst.Height < 1000
                ' Disposed right away, since a Bitmap built from a file keeps that file open until
                ' it is disposed.
                imgtst.Dispose()
                If isLowResolution Then
                    Dim dinfo As MessageBoxButtons = MessageBoxButtons.YesNo
                    If (MessageBox.Show(String.Format("Are you sure to update low resolution image for this item?" + Environment.NewLine + Environment.NewLine + "Minimum Recommended Resolution : 1000x1000 pixels" + Environment.NewLine + Environment.NewLine + "Higher quality images results in better customer retention and more conversions.", String.Empty), "User Confirmation", dinfo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                        Exit Sub
                    End If
                End If
                Dim img As New Bitmap(savefile.FileName)
                Dim original As Bitmap = img
                ' The proportional scale to fit 500x500 is used only to get the target width and
                ' height. A fresh copy of the file is then resized to exactly that size.
                img = AppUtilities.ScaleImageProportionally(img, 500, 500)
                Dim scaled As Bitmap = img
                Dim fresh As New Bitmap(savefile.FileName)
                img = AppUtilities.ResizeImageToSize(fresh, scaled.Width, scaled.Height)
                ' The helpers may return their input bitmap, so each intermediate is disposed only
                ' when it is not the bitmap that ends up displayed.
                If fresh IsNot img Then fresh.Dispose()
                If scaled IsNot img AndAlso scaled IsNot original Then scaled.Dispose()
                If original IsNot img Then original.Dispose()
                If Not IsNothing(Image1PictureBox.Image) Then
                    Image1PictureBox.Image.Dispose()
                End If
                ' The previous background is disposed only after the new one is assigned, and
                ' never when it is the same object.
                Dim oldImage As Image = Image1PictureBox.BackgroundImage
                Image1PictureBox.BackgroundImage = img
                If oldImage IsNot Nothing AndAlso oldImage IsNot img Then oldImage.Dispose()
                Image1PictureBox.Visible = True
                PlaceholderLabel.Visible = False
                IsImageChanged = True
            Catch
                MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles LiveSyncButton.Click
        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim dinfo As MessageBoxButtons = MessageBoxButtons.YesNo
        If (MessageBox.Show(String.Format("Are you sure to update store category image?", String.Empty), "User Confirmation", dinfo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If
        Dim dt As New DataTable
        dt.Columns.Add("StoreId", GetType(String))
        dt.Columns.Add("CategoryId", GetType(String))
        dt.Columns.Add("Image1Status", GetType(String))
        dt.Columns.Add("Image1Data", GetType(String))
        ' "n/a" tells the server to leave the image alone when neither flag is set.
        Dim qimg1status As String = "n/a"
        If IsImageDeleted = True Then
            qimg1status = "Delete"
        End If
        Dim Img1String As String = String.Empty
        ' Checked after the delete flag, so if both are set, "Add" wins.
        If IsImageChanged = True Then
            qimg1status = "Add"
            Dim mm1 As New MemoryStream()
            Dim jgEncoder As Imaging.ImageCodecInfo = DatabaseChecks.GetImageCodecByMimeType("image/jpeg")
            Dim encQuality As New Imaging.EncoderParameters(1)
            ' Re-encodes the displayed background image as JPEG at quality 75 and sends it as
            ' Base64 in Image1Data.
            encQuality.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, 75L)
            Image1PictureBox.BackgroundImage.Save(mm1, jgEncoder, encQuality)
            Img1String = Convert.ToBase64String(mm1.ToArray())
        End If
        dt.Rows.Add(_storeId, _categoryId, qimg1status, Img1String)
        ' The table serializes as a JSON array with one object. This string is later written as a
        ' string value, so it travels double-encoded.
        resultupdate2 = JsonConvert.SerializeObject(dt, Formatting.Indented)

        'syncing the file
        If UploadWorker.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncPanel.Visible = True
            UploadWorker.RunWorkerAsync()
        End If
    End Sub
    Private Sub sync_uploaditem(ByVal sender As Object, e As DoWorkEventArgs) Handles UploadWorker.DoWork
        ' Reset on each run so an earlier failure does not carry over.
        IsResultError = False
        Try
            Dim sBuilder As New StringBuilder()

            Using sWriter As JsonWriter = New JsonTextWriter(New StringWriter(sBuilder))
                sWriter.Formatting = Formatting.Indented
                sWriter.WriteStartObject()
                sWriter.WritePropertyName("AppName")
                sWriter.WriteValue("ZalvoVia" + AppInfo.Edition)
                sWriter.WritePropertyName("Key")
                sWriter.WriteValue("<API_KEY>")
                sWriter.WritePropertyName("StoreId")
                sWriter.WriteValue(_storeId)
                sWriter.WritePropertyName("tran_type")
                sWriter.WriteValue("category.image.up")
                sWriter.WritePropertyName("CatId")
                sWriter.WriteValue(_categoryId)
                sWriter.WritePropertyName("SyncData")
                ' WriteValue escapes the table JSON as a string, not a nested object.
                sWriter.WriteValue(resultupdate2)
                sWriter.WriteEndObject()
            End Using

            ' Create the web request
            Dim request As WebRequest = WebRequest.Create("https://server.example/pServer/proc.php")
            request.Method = "post"
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(_authToken))
            request.ContentType = "application/json"

            Dim byteArray As Byte()
            ' Convert the string into a byte array
            byteArray = Encoding.UTF8.GetBytes(sBuilder.ToString())

            ' Set the ContentLength property of the WebRequest
            request.ContentLength = byteArray.Length

            ' Get the request stream
            Dim dataStream As Stream = request.GetRequestStream()
            Try
                ' Write the data to the request stream
                dataStream.Write(byteArray, 0, byteArray.Length)
            Finally
                ' Close the Stream object
                dataStream.Close()
            End Try

            ' Get the response
            Dim response As WebResponse = request.GetResponse()
            Try
                ' Get the stream containing the content returned by the server
                dataStream = response.GetResponseStream()
                ' Open the stream using a StreamReader for easy access
                Using reader As New StreamReader(dataStream)
                    ' Read the content
                    resultupdate = reader.ReadToEnd()
                End Using
            Finally
                ' Clean up the streams
                response.Close()
            End Try
        Catch ex As Exception
            ' Any exception while building, sending or reading marks the upload as failed.
            ' resultupdate then keeps its previous value.
            IsResultError = True
        End Try
    End Sub
    Private Sub UploadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UploadWorker.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        SyncPanel.Visible = False
        If IsResultError Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Success is recognized only by the "success :" marker. Any other reply is shown as an
        ' error and the form stays open.
        If resultupdate.Contains("success :") Then
            MessageBox.Show("Category Image Synced Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' DialogResult OK lets the caller of ShowDialog know the image was synced before the
            ' form closes.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub frmstoreitemimagesync_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' CancelAsync is only a request. The DoWork handlers never check CancellationPending, so
        ' they run to the end, and the completed handlers rely on the IsDisposed check.
        If DownloadWorker.IsBusy AndAlso DownloadWorker.WorkerSupportsCancellation Then
            DownloadWorker.CancelAsync()
        End If
        If UploadWorker.IsBusy AndAlso UploadWorker.WorkerSupportsCancellation Then
            UploadWorker.CancelAsync()
        End If
        MyBase.Dispose()
    End Sub
    Private Sub PanelSync_VisibleChanged(sender As Object, e As EventArgs) Handles SyncPanel.VisibleChanged
        ' The progress panel and the group box are kept mutually exclusive, so the controls are
        ' hidden while a worker runs.
        If SyncPanel.Visible = True Then
            SyncGroupBox.Visible = False
        Else
            SyncGroupBox.Visible = True
        End If
    End Sub
End Class
