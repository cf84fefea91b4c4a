Imports System.Data.SqlServerCe

Public Class ToastMessageForm
#Region " Constructors "


    'to get the foreground window earlier
    Private Declare Auto Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As IntPtr
    'to set the focus to the foreground window
    Private Declare Auto Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal p0 As IntPtr) As Boolean

#End Region

#Region "variables"
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim connection As New SqlCeConnection(connectionString)
    Dim message As String = String.Empty
    Dim title As String = String.Empty
    Dim extraText As String = String.Empty
    Dim isShown As Boolean = False

    Dim animator As WindowAnimator

    Dim previousForegroundWindow As IntPtr

    Private Shared openToasts As List(Of ToastMessageForm) = New List(Of ToastMessageForm)
#End Region

#Region "New"

    ''' <summary>
    ''' msecs must be at least 1, or setting the timer interval throws.
    ''' </summary>
    Sub New(ByVal msecs As Integer, ByVal msg As String, ByVal title As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        lifeTimer.Interval = msecs
        message = msg
        Me.title = title
        Me.animator = New WindowAnimator(Me, WindowAnimator.AnimationMode.Slide, WindowAnimator.AnimationDirection.VerticalNegative, 500)
    End Sub

#End Region

#Region " Methods "

    Public Sub ShowToast()
        Try
            previousForegroundWindow = GetForegroundWindow() 'to get the foreground window before the message in opened
        Catch ex As TypeLoadException
            ' Mono on Linux has no such user32 call; the toast shows all the same.
        End Try
        MyBase.Show()
        Try
            SetForegroundWindow(previousForegroundWindow) 'to give the focus back to the window that had it
        Catch ex As TypeLoadException
        End Try
    End Sub

#End Region

#Region " Events "

    Private Sub ToastMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        MessageLabel.Text = message
        ' Bottom-right of the primary working area with a 5 pixel margin, e.g. a 1920x1040 area
        ' and 396x70 form give (1519, 965).
        Me.Location = New System.Drawing.Point(Windows.Forms.Screen.PrimaryScreen.WorkingArea.Right - Me.Width - 5, Windows.Forms.Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height - 5)

        For Each toast In openToasts
            With toast 'push up all existing toasts before adding the latest one
                .Top -= (Me.Height + 5)
            End With
        Next
        ' Added after the loop so this toast is not pushed up itself; the list stays oldest first,
        ' which the close handler relies on.
        openToasts.Add(Me)
        lifeTimer.Start()
    End Sub
    Private Sub PopupForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.isShown = True
        Me.animator.Direction = WindowAnimator.AnimationDirection.VerticalPositive
    End Sub

    Private Sub ToastMessage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only older toasts sit above this one, so shift those down one slot; stopping at this
        ' form leaves newer toasts below untouched.
        For Each toast In openToasts
            If toast Is Me Then
                Exit For
            Else
                With toast
                    .Top += Me.Height + 5
                End With
            End If
        Next
        openToasts.Remove(Me)
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lifeTimer.Tick
        Me.Close()
    End Sub

#End Region


End Class
