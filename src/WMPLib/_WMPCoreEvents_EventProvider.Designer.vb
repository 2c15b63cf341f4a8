Option Strict Off

Namespace WMPLib

    ' Class:     _WMPCoreEvents_EventProvider
    ' Purpose:   This class implements the event interface for the _WMPCoreEvents
    '            outgoing interface. It manages a collection of sink helpers, one for
    '            each client that has hooked up to receive events from this COM object.

    Partial Friend NotInheritable Class _WMPCoreEvents_EventProvider
        Implements _WMPCoreEvents_Event
        Implements IDisposable

        Private m_ConnectionPointContainer As System.Runtime.InteropServices.ComTypes.IConnectionPointContainer
        Private m_aEventSinkHelpers As ArrayList
        Private m_ConnectionPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint

        Private Sub Init()

            Dim aConnectionPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint = Nothing
            Dim tmp As Guid = New Guid("{D84CCA96-CCE2-11D2-9ECC-0000F8085981}")
            m_ConnectionPointContainer.FindConnectionPoint(tmp, aConnectionPoint)
            m_ConnectionPoint = aConnectionPoint
            m_aEventSinkHelpers = New ArrayList

        End Sub

        Public Custom Event DomainChange As _WMPCoreEvents_DomainChangeEventHandler Implements _WMPCoreEvents_Event.DomainChange

            AddHandler(ByVal param0 As _WMPCoreEvents_DomainChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_DomainChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_DomainChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer
                    Dim icpt As Integer

                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_DomainChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_DomainChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal strDomain As String)
            End RaiseEvent

        End Event

        Public Custom Event StringCollectionChange As _WMPCoreEvents_StringCollectionChangeEventHandler Implements _WMPCoreEvents_Event.StringCollectionChange

            AddHandler(ByVal param0 As _WMPCoreEvents_StringCollectionChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_StringCollectionChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_StringCollectionChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_StringCollectionChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_StringCollectionChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pdispStringCollection As Object, ByVal change As WMPStringCollectionChangeEventType, ByVal lCollectionIndex As Integer)
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionMediaAdded As _WMPCoreEvents_MediaCollectionMediaAddedEventHandler Implements _WMPCoreEvents_Event.MediaCollectionMediaAdded

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionMediaAddedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionMediaAddedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionMediaAddedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionMediaAddedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionMediaAddedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pdispMedia As Object)
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionMediaRemoved As _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler Implements _WMPCoreEvents_Event.MediaCollectionMediaRemoved

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionMediaRemovedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionMediaRemovedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionMediaRemovedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pdispMedia As Object)
            End RaiseEvent

        End Event

        Public Custom Event OpenStateChange As _WMPCoreEvents_OpenStateChangeEventHandler Implements _WMPCoreEvents_Event.OpenStateChange

            AddHandler(ByVal param0 As _WMPCoreEvents_OpenStateChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_OpenStateChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_OpenStateChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_OpenStateChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_OpenStateChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal newState As Integer)
            End RaiseEvent

        End Event

        Public Custom Event PlayStateChange As _WMPCoreEvents_PlayStateChangeEventHandler Implements _WMPCoreEvents_Event.PlayStateChange

            AddHandler(ByVal param0 As _WMPCoreEvents_PlayStateChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlayStateChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlayStateChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlayStateChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlayStateChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal newState As Integer)
            End RaiseEvent

        End Event

        Public Custom Event AudioLanguageChange As _WMPCoreEvents_AudioLanguageChangeEventHandler Implements _WMPCoreEvents_Event.AudioLanguageChange

            AddHandler(ByVal param0 As _WMPCoreEvents_AudioLanguageChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_AudioLanguageChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_AudioLanguageChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_AudioLanguageChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_AudioLanguageChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal newLangID As Integer)
            End RaiseEvent

        End Event

        Public Custom Event StatusChange As _WMPCoreEvents_StatusChangeEventHandler Implements _WMPCoreEvents_Event.StatusChange

            AddHandler(ByVal param0 As _WMPCoreEvents_StatusChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_StatusChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_StatusChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_StatusChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_StatusChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event ScriptCommand As _WMPCoreEvents_ScriptCommandEventHandler Implements _WMPCoreEvents_Event.ScriptCommand

            AddHandler(ByVal param0 As _WMPCoreEvents_ScriptCommandEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_ScriptCommandDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_ScriptCommandEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_ScriptCommandDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_ScriptCommandDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal scType As String, ByVal param As String)
            End RaiseEvent

        End Event

        Public Custom Event NewStream As _WMPCoreEvents_NewStreamEventHandler Implements _WMPCoreEvents_Event.NewStream

            AddHandler(ByVal param0 As _WMPCoreEvents_NewStreamEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_NewStreamDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_NewStreamEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_NewStreamDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_NewStreamDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event Disconnect As _WMPCoreEvents_DisconnectEventHandler Implements _WMPCoreEvents_Event.Disconnect

            AddHandler(ByVal param0 As _WMPCoreEvents_DisconnectEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_DisconnectDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_DisconnectEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_DisconnectDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_DisconnectDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal result As Integer)
            End RaiseEvent

        End Event

        Public Custom Event Buffering As _WMPCoreEvents_BufferingEventHandler Implements _WMPCoreEvents_Event.Buffering

            AddHandler(ByVal param0 As _WMPCoreEvents_BufferingEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_BufferingDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_BufferingEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_BufferingDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_BufferingDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal start As Boolean)
            End RaiseEvent

        End Event

        Public Custom Event [Error] As _WMPCoreEvents_ErrorEventHandler Implements _WMPCoreEvents_Event.Error

            AddHandler(ByVal param0 As _WMPCoreEvents_ErrorEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_ErrorDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_ErrorEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_ErrorDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_ErrorDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event Warning As _WMPCoreEvents_WarningEventHandler Implements _WMPCoreEvents_Event.Warning

            AddHandler(ByVal param0 As _WMPCoreEvents_WarningEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_WarningDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_WarningEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_WarningDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_WarningDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal warningType As Integer, ByVal param As Integer, ByVal description As String)
            End RaiseEvent

        End Event

        Public Custom Event EndOfStream As _WMPCoreEvents_EndOfStreamEventHandler Implements _WMPCoreEvents_Event.EndOfStream

            AddHandler(ByVal param0 As _WMPCoreEvents_EndOfStreamEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_EndOfStreamDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_EndOfStreamEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_EndOfStreamDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_EndOfStreamDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal result As Integer)
            End RaiseEvent

        End Event

        Public Custom Event PositionChange As _WMPCoreEvents_PositionChangeEventHandler Implements _WMPCoreEvents_Event.PositionChange

            AddHandler(ByVal param0 As _WMPCoreEvents_PositionChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PositionChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PositionChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PositionChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PositionChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal oldPosition As Double, ByVal newPosition As Double)
            End RaiseEvent

        End Event

        Public Custom Event MarkerHit As _WMPCoreEvents_MarkerHitEventHandler Implements _WMPCoreEvents_Event.MarkerHit

            AddHandler(ByVal param0 As _WMPCoreEvents_MarkerHitEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MarkerHitDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MarkerHitEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MarkerHitDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MarkerHitDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal markerNum As Integer)
            End RaiseEvent

        End Event

        Public Custom Event DurationUnitChange As _WMPCoreEvents_DurationUnitChangeEventHandler Implements _WMPCoreEvents_Event.DurationUnitChange

            AddHandler(ByVal param0 As _WMPCoreEvents_DurationUnitChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_DurationUnitChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_DurationUnitChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_DurationUnitChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_DurationUnitChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal newDurationUnit As Integer)
            End RaiseEvent

        End Event

        Public Custom Event CdromMediaChange As _WMPCoreEvents_CdromMediaChangeEventHandler Implements _WMPCoreEvents_Event.CdromMediaChange

            AddHandler(ByVal param0 As _WMPCoreEvents_CdromMediaChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_CdromMediaChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_CdromMediaChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_CdromMediaChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_CdromMediaChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal cdromNum As Integer)
            End RaiseEvent

        End Event

        Public Custom Event PlaylistChange As _WMPCoreEvents_PlaylistChangeEventHandler Implements _WMPCoreEvents_Event.PlaylistChange

            AddHandler(ByVal param0 As _WMPCoreEvents_PlaylistChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlaylistChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlaylistChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlaylistChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlaylistChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal Playlist As Object, ByVal change As WMPPlaylistChangeEventType)
            End RaiseEvent

        End Event

        Public Custom Event CurrentPlaylistChange As _WMPCoreEvents_CurrentPlaylistChangeEventHandler Implements _WMPCoreEvents_Event.CurrentPlaylistChange

            AddHandler(ByVal param0 As _WMPCoreEvents_CurrentPlaylistChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_CurrentPlaylistChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_CurrentPlaylistChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_CurrentPlaylistChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_CurrentPlaylistChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal change As WMPPlaylistChangeEventType)
            End RaiseEvent

        End Event

        Public Custom Event CurrentPlaylistItemAvailable As _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler Implements _WMPCoreEvents_Event.CurrentPlaylistItemAvailable

            AddHandler(ByVal param0 As _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_CurrentPlaylistItemAvailableDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_CurrentPlaylistItemAvailableDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_CurrentPlaylistItemAvailableDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal bstrItemName As String)
            End RaiseEvent

        End Event

        Public Custom Event MediaChange As _WMPCoreEvents_MediaChangeEventHandler Implements _WMPCoreEvents_Event.MediaChange

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal Item As Object)
            End RaiseEvent

        End Event

        Public Custom Event CurrentMediaItemAvailable As _WMPCoreEvents_CurrentMediaItemAvailableEventHandler Implements _WMPCoreEvents_Event.CurrentMediaItemAvailable

            AddHandler(ByVal param0 As _WMPCoreEvents_CurrentMediaItemAvailableEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_CurrentMediaItemAvailableDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_CurrentMediaItemAvailableEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_CurrentMediaItemAvailableDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_CurrentMediaItemAvailableDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal bstrItemName As String)
            End RaiseEvent

        End Event

        Public Custom Event CurrentItemChange As _WMPCoreEvents_CurrentItemChangeEventHandler Implements _WMPCoreEvents_Event.CurrentItemChange

            AddHandler(ByVal param0 As _WMPCoreEvents_CurrentItemChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_CurrentItemChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_CurrentItemChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_CurrentItemChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_CurrentItemChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pdispMedia As Object)
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionChange As _WMPCoreEvents_MediaCollectionChangeEventHandler Implements _WMPCoreEvents_Event.MediaCollectionChange

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionAttributeStringAdded As _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler Implements _WMPCoreEvents_Event.MediaCollectionAttributeStringAdded

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionAttributeStringAddedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionAttributeStringAddedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionAttributeStringAddedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal attrName As String, ByVal attrVal As String)
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionAttributeStringRemoved As _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler Implements _WMPCoreEvents_Event.MediaCollectionAttributeStringRemoved

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionAttributeStringRemovedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionAttributeStringRemovedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionAttributeStringRemovedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal attrName As String, ByVal attrVal As String)
            End RaiseEvent

        End Event

        Public Custom Event MediaCollectionAttributeStringChanged As _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler Implements _WMPCoreEvents_Event.MediaCollectionAttributeStringChanged

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaCollectionAttributeStringChangedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaCollectionAttributeStringChangedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaCollectionAttributeStringChangedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal attrName As String, ByVal oldAttrVal As String, ByVal newAttrVal As String)
            End RaiseEvent

        End Event

        Public Custom Event PlaylistCollectionChange As _WMPCoreEvents_PlaylistCollectionChangeEventHandler Implements _WMPCoreEvents_Event.PlaylistCollectionChange

            AddHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlaylistCollectionChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlaylistCollectionChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlaylistCollectionChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent()
            End RaiseEvent

        End Event

        Public Custom Event PlaylistCollectionPlaylistAdded As _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler Implements _WMPCoreEvents_Event.PlaylistCollectionPlaylistAdded

            AddHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlaylistCollectionPlaylistAddedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlaylistCollectionPlaylistAddedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlaylistCollectionPlaylistAddedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal playlistName As String)
            End RaiseEvent

        End Event

        Public Custom Event PlaylistCollectionPlaylistRemoved As _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler Implements _WMPCoreEvents_Event.PlaylistCollectionPlaylistRemoved

            AddHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal playlistName As String)
            End RaiseEvent

        End Event

        Public Custom Event PlaylistCollectionPlaylistSetAsDeleted As _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler Implements _WMPCoreEvents_Event.PlaylistCollectionPlaylistSetAsDeleted

            AddHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal playlistName As String, ByVal varfIsDeleted As Boolean)
            End RaiseEvent

        End Event

        Public Custom Event ModeChange As _WMPCoreEvents_ModeChangeEventHandler Implements _WMPCoreEvents_Event.ModeChange

            AddHandler(ByVal param0 As _WMPCoreEvents_ModeChangeEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_ModeChangeDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_ModeChangeEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_ModeChangeDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_ModeChangeDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal ModeName As String, ByVal NewValue As Boolean)
            End RaiseEvent

        End Event

        Public Custom Event MediaError As _WMPCoreEvents_MediaErrorEventHandler Implements _WMPCoreEvents_Event.MediaError

            AddHandler(ByVal param0 As _WMPCoreEvents_MediaErrorEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_MediaErrorDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_MediaErrorEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_MediaErrorDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_MediaErrorDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pMediaObject As Object)
            End RaiseEvent

        End Event

        Public Custom Event OpenPlaylistSwitch As _WMPCoreEvents_OpenPlaylistSwitchEventHandler Implements _WMPCoreEvents_Event.OpenPlaylistSwitch

            AddHandler(ByVal param0 As _WMPCoreEvents_OpenPlaylistSwitchEventHandler)

                SyncLock Me
                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim EventSinkHelper As New _WMPCoreEvents_SinkHelper
                    Dim dwCookie As Integer
                    m_ConnectionPoint.Advise(EventSinkHelper, dwCookie)
                    EventSinkHelper.m_dwCookie = dwCookie
                    EventSinkHelper.m_OpenPlaylistSwitchDelegate = param0
                    m_aEventSinkHelpers.Add(EventSinkHelper)
                End SyncLock

            End AddHandler

            RemoveHandler(ByVal param0 As _WMPCoreEvents_OpenPlaylistSwitchEventHandler)

                SyncLock Me
                    If m_aEventSinkHelpers Is Nothing Then Return

                    Dim EventSinkHelper As _WMPCoreEvents_SinkHelper
                    Dim nFound As Integer

                    Dim icpt As Integer
                    nFound = m_aEventSinkHelpers.Count
                    For icpt = 0 To nFound - 1
                        EventSinkHelper = CType(m_aEventSinkHelpers.Item(icpt), _WMPCoreEvents_SinkHelper)
                        If EventSinkHelper.m_OpenPlaylistSwitchDelegate Is Nothing Then
                        ElseIf EventSinkHelper.m_OpenPlaylistSwitchDelegate.Equals(param0) Then
                            m_aEventSinkHelpers.RemoveAt(icpt)
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie)
                            If nFound <= 1 Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Return
                        End If
                    Next icpt
                End SyncLock

            End RemoveHandler

            RaiseEvent(ByVal pItem As Object)
            End RaiseEvent

        End Event

        Public Sub New(ByVal param0 As Object)
            MyBase.New()
            m_ConnectionPointContainer = CType(param0, System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)

        End Sub

        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' When user calls dispose ensure all outstanding objects
            ' get cleaned up right away. Call GC.SuppressFinalize(Me) to keep
            ' finalization from occurring when this object is garbage collected.

            Finalize()
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
