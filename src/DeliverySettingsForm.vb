' Loads a store's order-delivery settings from a server when the form opens, shows them for
' editing, and posts the edited values back. The load path runs DoDownload, then SyncDownWorker,
' then DownloadData, then the completed handler. The save path runs LiveSyncButton_Click, which
' fills the field sb, then SyncUpWorker and its completed handler. The worker threads write
' DeliveryDataTable, UploadResponse and the two failure flags, and the completed handlers read
' them on the UI thread. PanelSync stays visible while either request runs, and its VisibleChanged
' handler hides the editing group during that time.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Public Class DeliverySettingsForm
    ''' <summary>
    ''' Encoded as UTF-8, then Base64, into the Basic Authorization header of both requests. The
    ''' caller must set it before the form loads, because the download starts in the Load handler.
    ''' </summary>
    Friend _credentials As String = String.Empty
    ''' <summary>
    ''' Download failure flag. DoDownload clears it before each run, DownloadData sets it on an
    ''' exception or a missing marker, and SyncDownWorker_RunWorkerCompleted reads it.
    ''' </summary>
    Dim isNotConnectedtoInternet As Boolean = False
    Dim SynctoServerData As String = String.Empty
    ''' <summary>
    ''' Sent as StoreId in both request bodies.
    ''' </summary>
    Friend _storeId As String = String.Empty
    ''' <summary>
    ''' A value of 0 blocks saving in LiveSyncButton_Click. Any other value allows it.
    ''' </summary>
    Friend _subscriptionLevel As Integer = 0
    ''' <summary>
    ''' Upload request body. It is built on the UI thread in LiveSyncButton_Click and read on the
    ''' worker thread in SyncUpWorker_DoWork.
    ''' </summary>
    Dim sb As New StringBuilder
    ''' <summary>
    ''' Replaced only after a successful download. Its rows must have the columns Type, Value1,
    ''' Value2 and Value3 for the completed handler to read them.
    ''' </summary>
    Dim DeliveryDataTable As New DataTable
    Dim UploadResponse As String = String.Empty
    ''' <summary>
    ''' Upload failure flag. SyncUpWorker_DoWork resets it at the start and sets it when the request
    ''' throws.
    ''' </summary>
    Dim isNotConnected As Boolean = False
    Private Sub DeliverySettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selects a default time type, so a value exists even if the server sends no Timings row.
        ' The combo box needs at least two items for index 1.
        DeliveryTimeTypeBox.SelectedIndex = 1
        DoDownload()
    End Sub
    Private Sub DoDownload()
        ' Calling RunWorkerAsync on a busy BackgroundWorker throws InvalidOperationException, so a
        ' second request is skipped while one is still running.
        If Not SyncDownWorker.IsBusy Then
            PanelSync.Visible = True
            isNotConnectedtoInternet = False
            SyncDownWorker.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It posts a JSON object with AppName, Key, StoreId and tran_type
    ''' "settings.delivery.down", then deserializes the reply into DeliveryDataTable. On any failure
    ''' it sets the flag and returns early, and the table keeps its previous contents.
    ''' </summary>
    Private Sub DownloadData()
        ' This local variable hides the field sb, so a download cannot overwrite an upload body.
        Dim sb = New StringBuilder()
        Using jw = New JsonTextWriter(New StringWriter(sb))
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()

            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" + AppInfo.Edition)

            jw.WritePropertyName("Key")
            jw.WriteValue(SignatureVerifier.FormatCode(10360802UI))

            jw.WritePropertyName("StoreId")
            jw.WriteValue(_storeId)

            jw.WritePropertyName("tran_type")
            jw.WriteValue("settings.delivery.down")

            jw.WriteEndObject()
        End Using

        Dim ret As String = String.Empty
        Try
            Dim httpWebRequest11 As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(10537629UI))
            httpWebRequest11.Method = "post"
            httpWebRequest11.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(_credentials))
            httpWebRequest11.ContentType = "application/json"
            Dim buffer As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
            ' The length comes from the UTF-8 byte count, not the string length, because non-ASCII
            ' characters take more than one byte.
            httpWebRequest11.ContentLength = CType(buffer.Length, Long)
            Using postData As Stream = httpWebRequest11.GetRequestStream()
                postData.Write(buffer, 0, buffer.Length)
            End Using

            Using httpResponse11 As WebResponse = httpWebRequest11.GetResponse()
                Using reader As New StreamReader(httpResponse11.GetResponseStream())
                    ret = reader.ReadToEnd()
                End Using
            End Using


            ' A reply without this marker string counts as a failure, the same as a network
            ' exception.
            If Not ret.Contains(SignatureVerifier.FormatCode(10527950UI)) Then
                isNotConnectedtoInternet = True
                Return
            End If
        Catch ex As Exception
            isNotConnectedtoInternet = True
            Return
        End Try

        DeliveryDataTable = New DataTable
        ' Replace removes every occurrence of the marker, and the rest must be JSON that
        ' Newtonsoft can map to a DataTable. This line sits outside the Try, so a malformed reply
        ' throws here and reaches the completed handler as e.Error.
        DeliveryDataTable = JsonConvert.DeserializeObject(Of DataTable)(ret.Replace(SignatureVerifier.FormatCode(10527950UI), ""))

    End Sub
    Private Sub SyncDownWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SyncDownWorker.DoWork
        DownloadData()
    End Sub
    Private Sub SyncDownWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SyncDownWorker.RunWorkerCompleted
        ' The form may be closed and disposed while the worker is still running. Touching its
        ' controls then would throw.
        If IsDisposed Then Return
        PanelSync.Visible = False
        If isNotConnectedtoInternet OrElse e.Error IsNot Nothing Then
            MessageBox.Show("It seems that there is some issue while connecting with the server!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim RowType As String = String.Empty
        Dim Value1 As String = String.Empty
        Dim Value2 As String = String.Empty
        Dim Value3 As String = String.Empty

        If DeliveryDataTable.Rows.Count > 0 Then
            ' Counts Slab rows in the order received. The first three fill the slab boxes, and any
            ' later ones are ignored. Slabs 2 and 3 set only To and Fee, because their From boxes
            ' are filled by the TextChanged chain from the previous To. For example, rows
            ' Slab(1,5,20) then Slab(5,10,30) set Slab1To to "5", which copies "5" into Slab2From,
            ' and the 5 sent as Value1 of the second row is never read.
            Dim slabCount As Integer = 1
            For Each d1 As DataRow In DeliveryDataTable.Rows
                RowType = If(Not d1.IsNull("Type"), d1("Type").ToString(), String.Empty)
                Value1 = If(Not d1.IsNull("Value1"), d1("Value1").ToString(), String.Empty)
                Value2 = If(Not d1.IsNull("Value2"), d1("Value2").ToString(), String.Empty)
                Value3 = If(Not d1.IsNull("Value3"), d1("Value3").ToString(), String.Empty)

                If RowType = "Timings" Then
                    DeliveryValue1Box.Text = Value1
                    DeliveryValue2Box.Text = Value2
                    DeliveryTimeTypeBox.SelectedItem = Value3
                ElseIf RowType = "Slab" Then
                    Select Case slabCount
                        Case 1
                            Slab1FromBox.Text = Value1
                            Slab1ToBox.Text = Value2
                            Slab1FeeBox.Text = Value3
                        Case 2
                            Slab2ToBox.Text = Value2
                            Slab2FeeBox.Text = Value3
                        Case 3
                            Slab3ToBox.Text = Value2
                            Slab3FeeBox.Text = Value3
                    End Select
                    slabCount += 1
                End If
            Next
        End If


    End Sub
    ''' <summary>
    ''' Keeps the slabs contiguous: each slab starts where the previous one ends. Changing Slab1To
    ''' updates Slab2From only, and Slab3From follows Slab2To through the next handler.
    ''' </summary>
    Private Sub Slab1ToBox_TextChanged(sender As Object, e As EventArgs) Handles Slab1ToBox.TextChanged
        Slab2FromBox.Text = Slab1ToBox.Text
    End Sub
    Private Sub Slab2ToBox_TextChanged(sender As Object, e As EventArgs) Handles Slab2ToBox.TextChanged
        Slab3FromBox.Text = Slab2ToBox.Text
    End Sub

    ''' <summary>
    ''' All nine slab boxes use the same filter. The decision is made by
    ''' AppUtilities.IsDecimalKeyAllowed, which receives the box as well as the key. Setting Handled
    ''' stops a rejected key from reaching the text.
    ''' </summary>
    Private Sub Slab1FromBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab1FromBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab1ToBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab1ToBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab1FeeBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab1FeeBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab2ToBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab2ToBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab2FromBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab2FromBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab2FeeBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab2FeeBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab3FromBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab3FromBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub Slab3ToBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab3ToBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The last of the nine identical filters. Any new slab box needs a handler like this one to
    ''' get the same input rule.
    ''' </summary>
    Private Sub Slab3FeeBox_KeyPress(ByVal sender As [Object], ByVal e As KeyPressEventArgs) Handles Slab3FeeBox.KeyPress
        If Not AppUtilities.IsDecimalKeyAllowed(CType(sender, TextBox), e.KeyChar) = True Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in this order: subscription level, internet access, confirmation, then
    ''' per-slab validation. Only after all of them does it build the upload table, wrap it in the
    ''' request body and start SyncUpWorker.
    ''' </summary>
    Private Sub LiveSyncButton_Click(sender As Object, e As EventArgs) Handles LiveSyncButton.Click
        If _subscriptionLevel = 0 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Not AppUtilities.IsInternetAvailable() Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim TimeValue1 As String = Trim(DeliveryValue1Box.Text)
        Dim TimeValue2 As String = Trim(DeliveryValue2Box.Text)
        Dim TimeType As String = DeliveryTimeTypeBox.SelectedItem

        Dim slab1From As String = Trim(Slab1FromBox.Text)
        Dim slab1To As String = Trim(Slab1ToBox.Text)
        Dim slab1Fee As String = Trim(Slab1FeeBox.Text)

        Dim slab2From As String = Trim(Slab2FromBox.Text)
        Dim slab2To As String = Trim(Slab2ToBox.Text)
        Dim slab2Fee As String = Trim(Slab2FeeBox.Text)

        Dim slab3From As String = Trim(Slab3FromBox.Text)
        Dim slab3To As String = Trim(Slab3ToBox.Text)
        Dim slab3Fee As String = Trim(Slab3FeeBox.Text)

        Dim tmpStrMessage As String = "Are you sure to update order delivery settings?"
        ' The message has no placeholders, so String.Format returns it unchanged.
        If MessageBox.Show(String.Format(tmpStrMessage, String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If

        ' Val reads the leading numeric part of the text, and empty text gives 0. These three
        ' checks reject a positive fee without a positive From and To. For example, From "" with
        ' Fee "20" fails.
        If Val(slab1Fee) > 0 AndAlso (Not Val(slab1From) > 0 Or Not Val(slab1To) > 0) Then
            MessageBox.Show("Please enter values all of first fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Val(slab2Fee) > 0 AndAlso (Not Val(slab2From) > 0 Or Not Val(slab2To) > 0) Then
            MessageBox.Show("Please enter values all of second fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Val(slab3Fee) > 0 AndAlso (Not Val(slab3From) > 0 Or Not Val(slab3To) > 0) Then
            MessageBox.Show("Please enter values all of third fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        ' The reverse rule: a positive From and To need a positive fee. For example, From "5", To
        ' "10", Fee "" gives Val 0 and is rejected. A slab with only one of From or To filled
        ' passes both checks and is left out silently.
        If Val(slab1From) > 0 And Val(slab1To) > 0 AndAlso Not Val(slab1Fee) > 0 Then
            MessageBox.Show("Please enter values all of first fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Val(slab2From) > 0 And Val(slab2To) > 0 AndAlso Not Val(slab2Fee) > 0 Then
            MessageBox.Show("Please enter values all of second fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Val(slab3From) > 0 And Val(slab3To) > 0 AndAlso Not Val(slab3Fee) > 0 Then
            MessageBox.Show("Please enter values all of third fee slab!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The column names and order match what SyncDownWorker_RunWorkerCompleted reads, so saved
        ' settings load back into the same boxes.
        Dim delDt As New DataTable

        If Not delDt.Columns.Contains("Type") Then
            delDt.Columns.Add("Type", GetType(String))
        End If

        If Not delDt.Columns.Contains("Value1") Then
            delDt.Columns.Add("Value1", GetType(String))
        End If

        If Not delDt.Columns.Contains("Value2") Then
            delDt.Columns.Add("Value2", GetType(String))
        End If

        If Not delDt.Columns.Contains("Value3") Then
            delDt.Columns.Add("Value3", GetType(String))
        End If

        ' The Timings row is always added first, even when its values are empty.
        delDt.Rows.Add("Timings", TimeValue1, TimeValue2, TimeType)

        ' Only complete slabs are added, in box order. If slab 1 is empty and slab 2 is complete,
        ' slab 2 becomes the first Slab row and loads into the slab-1 boxes next time.
        If Val(slab1From) > 0 And Val(slab1To) > 0 And Val(slab1Fee) > 0 Then
            delDt.Rows.Add("Slab", slab1From, slab1To, slab1Fee)
        End If

        If Val(slab2From) > 0 And Val(slab2To) > 0 And Val(slab2Fee) > 0 Then
            delDt.Rows.Add("Slab", slab2From, slab2To, slab2Fee)
        End If

        If Val(slab3From) > 0 And Val(slab3To) > 0 And Val(slab3Fee) > 0 Then
            delDt.Rows.Add("Slab", slab3From, slab3To, slab3Fee)
        End If

        ' The table is serialized to a JSON string, and that string is then written as the string
        ' value of SyncData. The server therefore receives JSON nested inside a string, not a
        ' nested object.
        SynctoServerData = JsonConvert.SerializeObject(delDt, Formatting.Indented)

        ' The field is reused on every click, so the old body must be cleared before writing the
        ' new one.
        sb.Clear()
        Using jw = New JsonTextWriter(New StringWriter(sb))
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()

            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" + AppInfo.Edition)

            jw.WritePropertyName("Key")
            jw.WriteValue(SignatureVerifier.FormatCode(10360802UI))

            jw.WritePropertyName("StoreId")
            jw.WriteValue(_storeId)

            jw.WritePropertyName("tran_type")
            jw.WriteValue("settings.delivery.up")

            jw.WritePropertyName("SyncData")
            jw.WriteValue(SynctoServerData)

            jw.WriteEndObject()
        End Using

        If Not SyncUpWorker.IsBusy Then
            PanelSync.Visible = True
            SyncUpWorker.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Sends the same kind of POST as DownloadData, but with the body held in sb. It does not check
    ''' for a marker here. The raw reply is kept for the completed handler.
    ''' </summary>
    Private Sub SyncUpWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SyncUpWorker.DoWork
        isNotConnected = False
        Try
            Dim httpWebRequest11 As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(10537629UI))
            httpWebRequest11.Method = "post"
            httpWebRequest11.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(_credentials))
            httpWebRequest11.ContentType = "application/json"
            Dim buffer As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
            httpWebRequest11.ContentLength = CType(buffer.Length, Long)
            Using postData As Stream = httpWebRequest11.GetRequestStream()
                postData.Write(buffer, 0, buffer.Length)
            End Using

            Using httpResponse11 As WebResponse = httpWebRequest11.GetResponse()
                Using reader As New StreamReader(httpResponse11.GetResponseStream())
                    UploadResponse = reader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            isNotConnected = True
        End Try
    End Sub

    ''' <summary>
    ''' Success requires both no exception and a reply containing this marker. The OK DialogResult
    ''' tells the caller that the settings were saved.
    ''' </summary>
    Private Sub SyncUpWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncUpWorker.RunWorkerCompleted
        If IsDisposed Then Return
        PanelSync.Visible = False
        If isNotConnected Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If UploadResponse.Contains(SignatureVerifier.FormatCode(10361106UI)) Then
            MessageBox.Show("Delivery Settings Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' A form's KeyDown fires for keys typed in child controls only when KeyPreview is enabled.
    ''' Focusing the Owner first returns focus to the calling window.
    ''' </summary>
    Private Sub DeliverySettingsForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not Owner Is Nothing Then
                Owner.Focus()
            End If
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Hides the editable fields while a request is running, so values cannot change while the
    ''' upload or the box filling is in progress.
    ''' </summary>
    Private Sub PanelSync_VisibleChanged(sender As Object, e As EventArgs) Handles PanelSync.VisibleChanged
        If PanelSync.Visible Then
            DeliveryGroup.Visible = False
        Else
            DeliveryGroup.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The form is disposed as it closes. The completed handlers check IsDisposed because a worker
    ''' can finish after this point.
    ''' </summary>
    Private Sub DeliverySettingsForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub
End Class
