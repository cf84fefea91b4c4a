' Stand-in for AForge.Video.DirectShow: a camera is a device, so this machine lists one stand-in camera
' whose frames are a blank image.
Imports System.Drawing
Imports AForge.Video

Namespace AForge.Video.DirectShow

    Public Enum FilterCategory
        VideoInputDevice
    End Enum

    Public Class FilterInfo
        Public ReadOnly Property MonikerString As String

        Public Sub New(ByVal monikerString As String)
            Me.MonikerString = monikerString
        End Sub
    End Class

    Public Class FilterInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of FilterInfo)

        Public Sub New(ByVal category As FilterCategory)
            Add(New FilterInfo("stand-in camera"))
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Implements IVideoSource

        Private ReadOnly _frame As New Bitmap(640, 480)
        Private _running As Boolean

        Public Sub New(ByVal deviceMoniker As String)
            Using g As Graphics = Graphics.FromImage(_frame)
                g.Clear(Color.White)
            End Using
        End Sub

        Public ReadOnly Property IsRunning As Boolean Implements IVideoSource.IsRunning
            Get
                Return _running
            End Get
        End Property

        Public Sub Start() Implements IVideoSource.Start
            _running = True
        End Sub

        Public Sub SignalToStop() Implements IVideoSource.SignalToStop
            _running = False
        End Sub

        ''' <summary>
        ''' Returns at once; AForge's WaitForStop blocks until the capture thread has ended.
        ''' </summary>
        Public Sub WaitForStop() Implements IVideoSource.WaitForStop
        End Sub

        Public Function GetCurrentFrame() As Bitmap Implements IVideoSource.GetCurrentFrame
            Return If(_running, CType(_frame.Clone(), Bitmap), Nothing)
        End Function
    End Class

End Namespace
