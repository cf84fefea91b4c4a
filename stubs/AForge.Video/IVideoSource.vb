' Stand-in for AForge.Video: the video source that the player stand-in shows.
Imports System.Drawing

Namespace AForge.Video

    Public Interface IVideoSource
        ReadOnly Property IsRunning As Boolean
        Sub Start()
        Sub SignalToStop()
        Sub WaitForStop()
        ''' <summary>A copy of the last frame, or Nothing while the source is stopped.</summary>
        Function GetCurrentFrame() As Bitmap
    End Interface

End Namespace
