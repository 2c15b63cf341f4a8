' Routes COM focus callbacks for two events, LostFocus and GotFocus, to .NET handlers over a
' single connection point. Both events share the provider's connection point, helper list and
' lock. Each AddHandler advises a new sink helper that holds only the delegate for its own event.
' COM may call either method on any helper, and a method whose delegate is Nothing does nothing.
' The connection point is fetched on the first add of either event. It is released only when a
' remove of either event starts with one helper left in the shared list.
Option Strict Off
Option Explicit On

Imports System

Namespace Microsoft.Office.Interop.PowerPoint

    ''' <summary>
    ''' Both delegate fields exist on every helper, but AddHandler fills in only the one for the
    ''' event being subscribed, leaving the other Nothing.
    ''' </summary>
    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
    Friend NotInheritable Class OCXExtenderEvents_SinkHelper
        Implements OCXExtenderEvents

        ''' <summary>
        ''' Cookie from this helper's own Advise call, handed back to Unadvise when its handler is
        ''' removed.
        ''' </summary>
        Public m_dwCookie As Integer
        Public m_LostFocusDelegate As OCXExtenderEvents_LostFocusEventHandler
        Public m_GotFocusDelegate As OCXExtenderEvents_GotFocusEventHandler

        ''' <summary>
        ''' A helper created for GotFocus has no LostFocus delegate, so this call returns without
        ''' effect on it.
        ''' </summary>
        Sub LostFocus() Implements OCXExtenderEvents.LostFocus

            If Not (m_LostFocusDelegate Is Nothing) Then
                m_LostFocusDelegate.Invoke()
            End If

        End Sub

        Sub GotFocus() Implements OCXExtenderEvents.GotFocus

            If Not (m_GotFocusDelegate Is Nothing) Then
                m_GotFocusDelegate.Invoke()
            End If

        End Sub

        Friend Sub New()
            m_dwCookie = 0
            m_LostFocusDelegate = Nothing
            m_GotFocusDelegate = Nothing
        End Sub

    End Class

    Friend NotInheritable Class OCXExtenderEvents_EventProvider
        Implements OCXExtenderEvents_Event
        Implements IDisposable

        Private m_ConnectionPointContainer As System.Runtime.InteropServices.UCOMIConnectionPointContainer
        Private m_aEventSinkHelpers As ArrayList
        Private m_ConnectionPoint As System.Runtime.InteropServices.UCOMIConnectionPoint

        ''' <summary>
        ''' Looks up the connection point by the interface ID built from these fixed bytes and
        ''' creates the shared helper list; called from either event's AddHandler only while
        ''' m_ConnectionPoint is Nothing.
        ''' </summary>
        Private Sub Init()
            Dim tmp As System.Runtime.InteropServices.UCOMIConnectionPoint = Nothing
            Dim barrGuid(15) As Byte
            Dim iidLocal As Guid
            barrGuid(0) = 193
            barrGuid(1) = 52
            barrGuid(2) = 73
            barrGuid(3) = 145
            barrGuid(4) = 145
            barrGuid(5) = 90
            barrGuid(6) = 207
            barrGuid(7) = 17
            barrGuid(8) = 135
            barrGuid(9) = 0
            barrGuid(10) = 0
            barrGuid(11) = 170
            barrGuid(12) = 0
            barrGuid(13) = 96
            barrGuid(14) = 38
            barrGuid(15) = 59
            iidLocal = New Guid(barrGuid)
            m_ConnectionPointContainer.FindConnectionPoint(iidLocal, tmp)
            m_ConnectionPoint = tmp
            m_aEventSinkHelpers = New ArrayList
        End Sub 'Init

        Public Custom Event LostFocus As OCXExtenderEvents_LostFocusEventHandler Implements OCXExtenderEvents_Event.LostFocus

            AddHandler(ByVal value As OCXExtenderEvents_LostFocusEventHandler)
                System.Threading.Monitor.Enter(Me)

                Try

                    ' Whichever event is subscribed first creates the connection point; a later
                    ' add for the other event reuses it.
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim sinkHelper As New OCXExtenderEvents_SinkHelper
                    Dim dwCookie As Integer = 0
                    ' Advise comes before the delegate is stored, and a callback in between is
                    ' ignored by the Nothing check in the helper.
                    m_ConnectionPoint.Advise(sinkHelper, dwCookie)
                    sinkHelper.m_dwCookie = dwCookie
                    sinkHelper.m_LostFocusDelegate = value
                    m_aEventSinkHelpers.Add(sinkHelper)
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End AddHandler

            RemoveHandler(ByVal value As OCXExtenderEvents_LostFocusEventHandler)

                System.Threading.Monitor.Enter(Me)
                Try
                    Dim cnt As Integer = 0
                    ' The list is Nothing before any add and after the last remove, so cnt is 0
                    ' and nothing happens.
                    If Not (m_aEventSinkHelpers Is Nothing) Then cnt = m_aEventSinkHelpers.Count
                    Dim index As Integer
                    For index = 0 To cnt - 1
                        Dim sinkHelper As OCXExtenderEvents_SinkHelper = CType(m_aEventSinkHelpers(index), OCXExtenderEvents_SinkHelper)
                        ' Helpers added for GotFocus have a Nothing LostFocus delegate and are
                        ' skipped, so only LostFocus registrations can match; the first match in
                        ' add order wins.
                        If Not (sinkHelper.m_LostFocusDelegate Is Nothing) AndAlso sinkHelper.m_LostFocusDelegate.Equals(value) Then
                            m_aEventSinkHelpers.RemoveAt(index)
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                            ' cnt counts helpers of both events. With one LostFocus and one
                            ' GotFocus handler, removing LostFocus sees 2 and keeps the
                            ' connection. Removing GotFocus afterwards sees 1 and releases it.
                            If cnt > 1 Then
                                Exit For
                            Else
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit For
                            End If
                        End If
                    Next index
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event GotFocus As OCXExtenderEvents_GotFocusEventHandler Implements OCXExtenderEvents_Event.GotFocus

            AddHandler(ByVal value As OCXExtenderEvents_GotFocusEventHandler)
                System.Threading.Monitor.Enter(Me)

                Try

                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim sinkHelper As New OCXExtenderEvents_SinkHelper
                    Dim dwCookie As Integer = 0
                    m_ConnectionPoint.Advise(sinkHelper, dwCookie)
                    sinkHelper.m_dwCookie = dwCookie
                    ' Only the GotFocus slot is set, so this helper ignores LostFocus callbacks
                    ' and cannot be matched by LostFocus removal.
                    sinkHelper.m_GotFocusDelegate = value
                    m_aEventSinkHelpers.Add(sinkHelper)
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End AddHandler

            RemoveHandler(ByVal value As OCXExtenderEvents_GotFocusEventHandler)

                System.Threading.Monitor.Enter(Me)
                Try
                    Dim cnt As Integer = 0
                    If Not (m_aEventSinkHelpers Is Nothing) Then cnt = m_aEventSinkHelpers.Count
                    Dim index As Integer
                    For index = 0 To cnt - 1
                        Dim sinkHelper As OCXExtenderEvents_SinkHelper = CType(m_aEventSinkHelpers(index), OCXExtenderEvents_SinkHelper)
                        ' Helpers added for LostFocus have a Nothing GotFocus delegate and are
                        ' passed over here.
                        If Not (sinkHelper.m_GotFocusDelegate Is Nothing) AndAlso sinkHelper.m_GotFocusDelegate.Equals(value) Then
                            m_aEventSinkHelpers.RemoveAt(index)
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                            ' Releasing also drops the shared list, so the next add of either
                            ' event calls Init for a fresh connection point and list.
                            If cnt > 1 Then
                                Exit For
                            Else
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit For
                            End If
                        End If
                    Next index
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Sub New(ByVal param0 As Object)
            MyBase.New()
            ' The cast throws if the object is not a connection-point container; nothing is looked
            ' up until the first AddHandler.
            m_ConnectionPointContainer = CType(param0, System.Runtime.InteropServices.UCOMIConnectionPointContainer)
        End Sub

        ''' <summary>
        ''' Calls Finalize directly and then suppresses finalization of this object by the garbage
        ''' collector.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Finalize()
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
