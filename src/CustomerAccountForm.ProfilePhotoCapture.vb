Imports AForge.Video.DirectShow

Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    ' WebCam Integration Temp Variable 

    Private Sub LoadImageClick(ByVal sender As Object, ByVal e As EventArgs) Handles UploadButton.Click
        ' Loads The Image File 
        Dim op As New OpenFileDialog
        op.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp"

        Dim rslt As DialogResult = op.ShowDialog()

        If rslt = DialogResult.Cancel Then
            Return
        End If

        Try
            Dim bmpx As New Bitmap(op.FileName)
            bmpx = AppUtilities.ScaleImageProportionally(bmpx, 201, 157)

            ' The old picture is disposed only after the new file has loaded, so a failed load
            ' leaves it on screen.
            If IsNothing(ProfileImage.BackgroundImage) = False Then
                ProfileImage.BackgroundImage.Dispose()
            End If

            ProfileImage.BackgroundImage = bmpx
        Catch ex As Exception
            MessageBox.Show("Not Valid Image File!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ToggleCaptureClick(ByVal sender As Object, ByVal e As EventArgs) Handles CaptureButton.Click

        ' The list is emptied on every click and refilled only when the camera starts, so after a
        ' snapshot the switch button reports no device until the camera is turned on again.
        _deviceIndexes.Clear()

        'Here Camera On Off is Implemented 
        If ProfileImage.Visible Then
            ' Start the Video Streaming and Hide control 
            ProfileImage.Visible = False

            'CheckDevices
            If _videoDevices Is Nothing OrElse _videoDevices.Count = 0 Then
                ProfileImage.BackgroundImage = ImageResources.IconProfile
                ProfileImage.BackgroundImageLayout = ImageLayout.Center
                ProfileImage.Visible = True
                MessageBox.Show("Oops!! No Video Input Device Found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim cnt As Integer = 0
            ' This adds one entry per device, 0 to Count-1, so the list count equals the device
            ' count.
            For Each device As Object In _videoDevices
                _deviceIndexes.Add(cnt)
                cnt += 1
            Next

            '"Retrieve the stored VideoDevice number of previous session   
            _selectedDevice = BillingData.GetVideoDeviceId(0)

            'Checking If stored value of camera device is greater than devices available 
            If _deviceIndexes.Count - 1 < _selectedDevice Then
                _selectedDevice = 0
            End If

            'It will enable recording when the start method is called for the first time 
            If CameraFeedPlayer.IsRunning = False Then
                _captureDevice = New VideoCaptureDevice(_videoDevices(_selectedDevice).MonikerString)

                CameraFeedPlayer.VideoSource = _captureDevice
                CameraFeedPlayer.Start()
            End If

        Else
            ' Do the Screen Capture 
            Try
                'Its stop the video run and save a screen shot in the picbox 
                If CameraFeedPlayer.IsRunning Then
                    ' The frame is taken before the stream is stopped.
                    Dim frame As Bitmap = CameraFeedPlayer.GetCurrentVideoFrame()
                    Dim bmpx As Bitmap = CreateThumbnail(frame)
                    frame.Dispose()
                    If IsNothing(ProfileImage.BackgroundImage) = False Then
                        ProfileImage.BackgroundImage.Dispose()
                    End If
                    ProfileImage.BackgroundImage = bmpx
                    ProfileImage.BackgroundImageLayout = ImageLayout.Stretch
                    ' Making the picture visible again means the next click on the capture button
                    ' starts the camera.
                    ProfileImage.Visible = True
                    CameraFeedPlayer.SignalToStop()
                    CameraFeedPlayer.WaitForStop()
                End If

            Catch ex As Exception
                MessageBox.Show("Video Device Error!! Unable To Take Snapshot", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    'Convert and resize The image to fit in picturebox
    Public Function CreateThumbnail(ByVal image As Image) As Bitmap
        ' This stretches to exactly 201x157 without keeping the aspect ratio. For example, a
        ' 640x480 frame (4:3) becomes 201x157 (about 1.28:1).
        Return New Bitmap(image, New Size(201, 157))
    End Function

    ' Next Button is used to Change the Camera Devices and Search only for one Camera Device 
    Private Sub SwitchDeviceClick(ByVal sender As Object, ByVal e As EventArgs) Handles VideoDeviceButton.Click
        If _deviceIndexes.Count = 0 Then
            MessageBox.Show("Oops!! No Video Device Available", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return
        End If
        If _deviceIndexes.Count = 1 Then
            MessageBox.Show("Oops!! No Other Video Device Available", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return
        End If
        ' Switching only alternates between indexes 0 and 1, however many cameras are listed. The
        ' choice is saved so the next start of the camera opens the same device.
        If _deviceIndexes.Count > 1 Then
            If _selectedDevice = 0 Then
                BillingData.SaveVideoDeviceId(1)
                _selectedDevice = 1
            Else
                BillingData.SaveVideoDeviceId(0)
                _selectedDevice = 0
            End If
        End If

        ' Waiting for the old stream to stop lets the IsRunning check below pass, so the newly
        ' selected device is opened.
        If CameraFeedPlayer.IsRunning Then
            '"It is important to close the stream if it's open or application will take lots of CPU Power

            CameraFeedPlayer.SignalToStop()
            CameraFeedPlayer.WaitForStop()
        End If

        'check if the Camera stream is off 
        If CameraFeedPlayer.IsRunning = False Then
            _captureDevice = New VideoCaptureDevice(_videoDevices(_selectedDevice).MonikerString)

            CameraFeedPlayer.VideoSource = _captureDevice
            CameraFeedPlayer.Start()
        End If

    End Sub

    Private Sub ShowPlaceholderClick(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveButton.Click
        If CameraFeedPlayer.IsRunning Then
            CameraFeedPlayer.SignalToStop()
            CameraFeedPlayer.WaitForStop()
        End If

        ProfileImage.BackgroundImage = ImageResources.IconProfile
        ProfileImage.BackgroundImageLayout = ImageLayout.Center
        ' Making it visible here also means the next capture click restarts the camera.
        ProfileImage.Visible = True
    End Sub

    Private Sub TrimFormFields()


        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
        StateComboBox.Text = AppUtilities.ToTitleCase(Trim(StateComboBox.Text))
        PanTextBox.Text = AppUtilities.ToTitleCase(Trim(PanTextBox.Text))
        GstinTextBox.Text = AppUtilities.ToTitleCase(Trim(GstinTextBox.Text))
        DocumentTypeComboBox.Text = AppUtilities.ToTitleCase(Trim(DocumentTypeComboBox.Text))

    End Sub

End Class
