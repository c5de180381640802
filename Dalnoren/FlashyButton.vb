' Blinks the button by toggling its visibility on a timer: FlasStart derives the tick interval and
' a millisecond budget from FlashCount and FlashForThisManySeconds, each tick flips visibility and
' spends one interval, and FlashStop or an empty budget stops the timer and leaves the button
' shown.
Namespace Dalnoren
Public Class FlashyButton
    Inherits Button

    Private WithEvents flashTimer As New Timer() 'registers the timer
    Private countDown As Integer = 0

    Private fCount As Integer
    Private inSeconds As Integer
    Private flash As Boolean
    Private isVisble As Boolean = True

    Public Property FlashCount() As String
        Get
            Return CStr(fCount)
        End Get
        Set(ByVal value As String)
            fCount = CInt(value)
        End Set
    End Property

    Public Property FlashForThisManySeconds() As Integer
        Get
            Return inSeconds
        End Get
        Set(ByVal value As Integer)
            inSeconds = value
        End Set
    End Property

    Public Property SetFlash() As Boolean
        Get
            Return flash
        End Get
        Set(ByVal value As Boolean)
            flash = value
        End Set
    End Property


    Public Sub FlasStart()
        ' Each flash is one hide tick plus one show tick, so 3 seconds and 5 flashes give 3000 /
        ' 10 = 300 ms; FlashCount must be nonzero.
        flashTimer.Interval = CInt((inSeconds * 1000) / (2 * fCount))
        countDown = inSeconds * 1000
        flashTimer.Start()
    End Sub

    Public Sub FlashStop()
        flashTimer.Stop()
        Visible = True
        isVisble = True
    End Sub

    Private Sub flashTimer_Tick(sender As Object, e As EventArgs) Handles flashTimer.Tick

        If isVisble = False Then
            Visible = True
            isVisble = True
        Else
            Visible = False
            isVisble = False
        End If

        ' With 3000 ms and 300 ms ticks, this reaches zero on the tenth tick, after five full
        ' flashes.
        countDown -= flashTimer.Interval
        If countDown <= 0 Then
            Visible = True
            Refresh()
            Me.FlashStop()

        End If

    End Sub
End Class
End Namespace
