' Connects .NET handlers for a COM object's Click event to that object's connection point. Init
' looks up the connection point lazily on the first AddHandler, and each added handler gets its
' own sink helper, advised under its own cookie. RemoveHandler finds the sink by delegate equality
' and unadvises it. When that sink was the last one, RemoveHandler releases the connection point
' and drops the list, so a later AddHandler runs Init again. Both accessors lock on the instance.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace Microsoft.Vbe.Interop

Friend NotInheritable Class _dispCommandBarControlEvents_EventProvider
    Inherits System.Object
    Implements _dispCommandBarControlEvents_Event
    Implements IDisposable

    Private m_ConnectionPointContainer As UCOMIConnectionPointContainer
    Private m_aEventSinkHelpers As ArrayList
    Private m_ConnectionPoint As UCOMIConnectionPoint

    Private Sub Init()
        Dim tmp As UCOMIConnectionPoint = Nothing
        Dim tmp_guid As System.Guid = New System.Guid(New Byte() {49, 225, 2, 0, 0, 0, 0, 0, 192, 0, 0, 0, 0, 0, 0, 70})
        ' The GUID identifies the outgoing event interface whose connection point is requested
        ' from the container.
        Me.m_ConnectionPointContainer.FindConnectionPoint(tmp_guid, tmp)
        Me.m_ConnectionPoint = tmp
        Me.m_aEventSinkHelpers = New ArrayList
    End Sub

    Public Custom Event Click As _dispCommandBarControlEvents_ClickEventHandler Implements _dispCommandBarControlEvents_Event.Click
        AddHandler(ByVal param0 As _dispCommandBarControlEvents_ClickEventHandler)
            Dim EventSink As _dispCommandBarControlEvents_SinkHelper
            Dim Cookie As Integer

            SyncLock Me
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Me.Init()
                End If

                EventSink = New _dispCommandBarControlEvents_SinkHelper
                ' Advise returns the cookie that RemoveHandler later passes to Unadvise for this
                ' same sink.
                Me.m_ConnectionPoint.Advise(EventSink, Cookie)
                EventSink.m_dwCookie = Cookie
                EventSink.m_ClickDelegate = param0
                Me.m_aEventSinkHelpers.Add(EventSink)
            End SyncLock
        End AddHandler

        RemoveHandler(ByVal param0 As _dispCommandBarControlEvents_ClickEventHandler)
            SyncLock Me
                Dim Count As Integer = 0
                ' A list of Nothing, before any AddHandler or after the last removal, gives Count
                ' 0, so nothing is searched.
                If (Not (Me.m_aEventSinkHelpers) Is Nothing) Then Count = Me.m_aEventSinkHelpers.Count
                Dim i As Integer = 0
                Dim EventSink As _dispCommandBarControlEvents_SinkHelper
                If Count > 0 Then
                    Do
                        EventSink = CType(Me.m_aEventSinkHelpers.Item(i), _dispCommandBarControlEvents_SinkHelper)
                        If (Not (EventSink.m_ClickDelegate) Is Nothing) Then
                            If (EventSink.m_ClickDelegate.Equals(param0) = True) Then
                                Me.m_aEventSinkHelpers.RemoveAt(i)
                                Me.m_ConnectionPoint.Unadvise(EventSink.m_dwCookie)
                                ' Count was read before RemoveAt, so it still includes the removed
                                ' sink: with two sinks the loop stops here, and only when the sole
                                ' sink was removed (Count 1) is the connection point released and
                                ' cleared.
                                If Count > 1 Then
                                    Exit Do
                                End If
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                Me.m_ConnectionPoint = Nothing
                                Me.m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                        End If

                        ' Only the first sink whose delegate matches is removed per call; with no
                        ' match the loop ends without changes.
                        i = (i + 1)

                    Loop While (i < Count)
                End If
            End SyncLock
        End RemoveHandler

        RaiseEvent(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        End RaiseEvent
    End Event

    Public Sub New(ByVal param0 As Object)
        MyBase.New()
        ' The cast throws if the object does not implement UCOMIConnectionPointContainer; Init
        ' depends on this field being set.
        Me.m_ConnectionPointContainer = CType(param0, UCOMIConnectionPointContainer)
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Me.Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace
