Imports System.Threading

Namespace GALRARIX.Common
Class BackgroundThread

    '
    ' TimeOut class designed to allow a thread to be run within a specified period, otherwise kill it.  Very useful
    ' when accessing a third party code which may hang with no feedback - i.e. drivers.
    '
    Private WithEvents MyTimer As New Windows.Forms.Timer
    Private MyThread As Thread
    Private MyParmeters As Object

    Public Delegate Sub ThreadHungEventHandler(ByVal BT As BackgroundThread)
    Public Event ThreadHung As ThreadHungEventHandler

    Public Delegate Sub ThreadCompleteEventHandler(ByVal BT As BackgroundThread)
    Public Event ThreadComplete As ThreadCompleteEventHandler

    ''' <summary>
    ''' The timer starts here, not in Start, so the timeout counts from construction and any delay
    ''' before Start uses part of it.
    ''' </summary>
    Public Sub New(ByVal start As ParameterizedThreadStart, ByVal Parameters As Object, ByVal MillisecondTimeout As Long)
        MyThread = New Thread(start)
        ' Interval is an Integer, so a value below 1 or above Int32.MaxValue throws here.
        MyTimer.Interval = MillisecondTimeout
        MyTimer.Start()
        MyParmeters = Parameters
    End Sub

    Public Sub Start()
        MyThread.Start(MyParmeters)
    End Sub

    ''' <summary>
    ''' Stopped first so the check runs once. A forms timer ticks on the thread that created it, so
    ''' both events are raised there.
    ''' </summary>
    Private Sub MyTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MyTimer.Tick
        MyTimer.Stop()
        ' Any state but Stopped counts as hung, including a thread that was never started.
        If MyThread.ThreadState <> Threading.ThreadState.Stopped Then
            ' Thread hasn't finished yet
            MyThread.Abort()
            RaiseEvent ThreadHung(Me)
        Else
            ' Thread has finished
            RaiseEvent ThreadComplete(Me)
        End If
    End Sub

End Class
End Namespace
