' Plays Win32 AnimateWindow effects on one form by listening to its Load, VisibleChanged and
' Closing events through a WithEvents field. Each handler builds one flags integer from the show
' or hide constant, the chosen mode and the chosen direction, and passes it with the duration in
' milliseconds. The constructors chain, so the form and the 250 ms default are set first and the
' later constructors override them. Mode and direction stay zero unless given. Where the native
' call cannot load, the wrapper returns False and the form changes state without an effect.
Imports System.Runtime.InteropServices

Public NotInheritable Class WindowAnimator

#Region " Enums "
    ''' <summary>
    ''' These bits do not overlap the mode or direction values, so a plain Or combines them.
    ''' </summary>
    Private Const HIDE_WINDOW As Integer = &H10000
    Private Const SHOW_WINDOW As Integer = &H20000
    Private Const DEFAULT_TIME As Integer = 250

    ''' <summary>
    ''' Animation effect
    ''' </summary>
    Public Enum AnimationMode As Integer
        None = 0
        Center = &H10
        Slide = &H40000
        Blend = &H80000
    End Enum

    ''' <summary>
    ''' Animation direction
    ''' </summary>
    <Flags()> _
    Public Enum AnimationDirection As Integer
        HorizontalPositive = &H1
        HorizontalNegative = &H2
        VerticalPositive = &H4
        VerticalNegative = &H8
    End Enum

#End Region

    <DllImport("user32", EntryPoint:="AnimateWindow")>
    Private Shared Function AnimateWindowNative(ByVal hand As IntPtr,
                                          ByVal time As Integer,
                                          ByVal flags As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Where user32 or its AnimateWindow is missing (Mono on Linux throws a TypeLoadException:
    ''' DllNotFoundException or EntryPointNotFoundException), the form shows and hides without the
    ''' effect.
    ''' </summary>
    Private Shared Function AnimateWindow(ByVal hand As IntPtr, ByVal time As Integer, ByVal flags As Integer) As Boolean
        Try
            ' The native result is passed on unchanged, so False also comes back when the call
            ' itself fails.
            Return AnimateWindowNative(hand, time, flags)
        Catch ex As TypeLoadException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Form to animate
    ''' </summary>
    Private WithEvents _form As Form
    Public ReadOnly Property TargetForm() As Form
        Get
            Return _form
        End Get
    End Property

    ''' <summary>
    ''' Effect
    ''' </summary>
    Private _effect As AnimationMode
    Public Property Mode() As AnimationMode
        Get
            Return _effect
        End Get
        Set(value As AnimationMode)
            _effect = value
        End Set
    End Property

    ''' <summary>
    ''' Direction
    ''' </summary>
    Private _direction As AnimationDirection
    Public Property Direction() As AnimationDirection
        Get
            Return _direction
        End Get
        Set(value As AnimationDirection)
            _direction = value
        End Set
    End Property

    ''' <summary>
    ''' Animation time in milliseconds, default value = 250
    ''' </summary>
    Private _time As Integer
    ''' <summary>
    ''' No range check is made here; the value goes straight to AnimateWindow.
    ''' </summary>
    Public Property Duration() As Integer
        Get
            Return _time
        End Get
        Set(value As Integer)
            _time = value
        End Set
    End Property

#Region " Constructors "

    Public Sub New(ByVal sender As Form)
        _form = sender
        _time = DEFAULT_TIME
    End Sub

    ''' <summary>
    ''' Create Instance of the WindowAnimator class
    ''' </summary>
    Public Sub New(ByVal sender As Form, ByVal effect As AnimationMode, ByVal time As Integer)
        MyClass.New(sender)

        _effect = effect
        _time = time
    End Sub

    ''' <summary>
    ''' Create Instance of the WindowAnimator class
    ''' </summary>
    Public Sub New(ByVal sender As Form, ByVal effect As AnimationMode, ByVal direction As AnimationDirection, ByVal time As Integer)
        MyClass.New(sender, effect, time)
        _direction = direction
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Form load
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles _form.Load
        ' Runs unless the form is an MDI child using Blend, so an MDI child using Slide still
        ' animates.
        If (_form.MdiParent Is Nothing) OrElse (_effect <> AnimationMode.Blend) Then
            ' For example, Slide with HorizontalPositive gives &H20000 Or &H40000 Or &H1 =
            ' &H60001.
            AnimateWindow(_form.Handle, _time, SHOW_WINDOW Or _effect Or _direction)
        End If
    End Sub

    ''' <summary>
    ''' Form visible change
    ''' </summary>
    Private Sub FormVisibleChange(ByVal sender As Object, ByVal e As EventArgs) Handles _form.VisibleChanged
        ' MDI children skip this handler for every mode, unlike Load and Closing, which skip them
        ' only for Blend.
        If _form.MdiParent Is Nothing Then
            Dim flags As Integer = _effect Or _direction

            If _form.Visible Then
                flags = flags Or SHOW_WINDOW
            Else
                flags = flags Or HIDE_WINDOW
            End If

            AnimateWindow(_form.Handle, _time, flags)
        End If
    End Sub

    ''' <summary>
    ''' Form closing
    ''' </summary>
    Private Sub FormClosing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _form.Closing
        ' A cancel set by a handler that ran earlier keeps the form open, so no hide effect plays.
        If Not e.Cancel Then
            If (_form.MdiParent Is Nothing) OrElse (_effect <> AnimationMode.Blend) Then
                AnimateWindow(_form.Handle, _time, HIDE_WINDOW Or _effect Or _direction)
            End If
        End If
    End Sub

#End Region

End Class
