' Stand-in for AForge.Controls: the player shows the frames of its video source.
Imports System.Drawing
Imports System.Windows.Forms
Imports AForge.Video

Namespace AForge.Controls

    Public Class VideoSourcePlayer
        Inherits Control

        Private _source As IVideoSource

        Public Property VideoSource As IVideoSource
            Get
                Return _source
            End Get
            Set(value As IVideoSource)
                _source = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return _source IsNot Nothing AndAlso _source.IsRunning
            End Get
        End Property

        Public Sub Start()
            If _source IsNot Nothing Then _source.Start()
            Invalidate()
        End Sub

        Public Sub SignalToStop()
            If _source IsNot Nothing Then _source.SignalToStop()
            Invalidate()
        End Sub

        Public Sub WaitForStop()
            If _source IsNot Nothing Then _source.WaitForStop()
        End Sub

        Public Function GetCurrentVideoFrame() As Bitmap
            Return If(_source Is Nothing, Nothing, _source.GetCurrentFrame())
        End Function

        ''' <summary>
        ''' Repaints only when invalidated (Start, SignalToStop or a new VideoSource), whereas
        ''' AForge's player repaints on each new frame from its source.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            Using frame As Bitmap = GetCurrentVideoFrame()
                If frame IsNot Nothing Then e.Graphics.DrawImage(frame, ClientRectangle)
            End Using
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
