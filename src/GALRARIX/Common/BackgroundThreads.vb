' Starts background work items and keeps each in a list until it reports completion or a hang,
' then drops it. A hang is passed on to listeners through this class's own ThreadHung event, which
' does not say which item stalled.
Namespace GALRARIX.Common
Friend Class BackgroundThreads
    Private WithEvents MyThreads As New List(Of BackgroundThread)
    Public Event ThreadHung()

    Public Sub NewThread(ByVal start As Threading.ParameterizedThreadStart, ByVal Parameters As Object, ByVal MillisecondTimeout As Long)
        Dim NewBackgroundThread As New BackgroundThread(start, Parameters, MillisecondTimeout)
        AddHandler NewBackgroundThread.ThreadHung, AddressOf ThreadHungInternal
        AddHandler NewBackgroundThread.ThreadComplete, AddressOf ThreadCompleteInternal
        ' Handlers are attached before Start, so an early finish or hang is still seen.
        MyThreads.Add(NewBackgroundThread)
        NewBackgroundThread.Start()
    End Sub

    Private Sub ThreadHungInternal(ByVal BT As BackgroundThread)
        RemoveThread(BT)
        RaiseEvent ThreadHung()
    End Sub

    Private Sub ThreadCompleteInternal(ByVal BT As BackgroundThread)
        RemoveThread(BT)
    End Sub

    Private Sub RemoveThread(ByVal TheThread As BackgroundThread)
        RemoveHandler TheThread.ThreadHung, AddressOf ThreadHungInternal
        RemoveHandler TheThread.ThreadComplete, AddressOf ThreadCompleteInternal
        MyThreads.Remove(TheThread)
    End Sub
End Class
End Namespace
