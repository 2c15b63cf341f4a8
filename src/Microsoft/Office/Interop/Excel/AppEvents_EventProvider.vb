' Connects COM connection-point events to .NET delegates for an application event interface. On
' the first handler subscription, Init asks the container given to the constructor for one
' connection point. Each add method then creates its own AppEvents_SinkHelper, advises it on that
' point, keeps the cookie it returns, and stores the caller's delegate in the single helper field
' for that event. Each remove method finds the first helper holding an equal delegate for its
' event, takes it out of the shared list and unadvises its cookie. When that helper was the only
' one listed, the connection point is released and both fields are reset, so the next add runs
' Init again.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel
    Partial Friend NotInheritable Class AppEvents_EventProvider
        Implements AppEvents_Event, IDisposable
        ''' <summary>
        ''' COM object cast from the constructor argument; Init reads it to look up the connection
        ''' point, so it must be set before any add method runs.
        ''' </summary>
        Private m_ConnectionPointContainer As UCOMIConnectionPointContainer
        ''' <summary>
        ''' Holds one AppEvents_SinkHelper per successful add, for all events together, in
        ''' subscription order. It is Nothing before the first add and again after the last helper
        ''' is removed. Remove methods exit at once while it is Nothing, and its Count decides when
        ''' the connection point is released.
        ''' </summary>
        Private m_aEventSinkHelpers As ArrayList
        ''' <summary>
        ''' Connection point used for every Advise and Unadvise. Each add method checks whether it
        ''' is Nothing to decide whether to run Init. It is set back to Nothing only together with
        ''' the helper list, after ReleaseComObject, when the final helper goes.
        ''' </summary>
        Private m_ConnectionPoint As UCOMIConnectionPoint

        ''' <summary>
        ''' Obtains the connection point and a fresh, empty helper list. Callers run it only while
        ''' m_ConnectionPoint is Nothing and while holding the instance lock, so two threads adding
        ''' their first handlers cannot both look up the point or overwrite each other's list.
        ''' </summary>
        Private Sub Init()
            Dim tmp As UCOMIConnectionPoint = Nothing
            ' Identifier of the outgoing interface whose connection point is requested. Advise on
            ' the returned point queries each sink helper for this interface.
            Dim riid As New Guid(&H24413, &H0, &H0, &HC0, &H0, &H0, &H0, &H0, &H0, &H0, &H46)
            ' The point comes back through the ByRef tmp, not a return value, so it is copied into
            ' the field on the next line.
            m_ConnectionPointContainer.FindConnectionPoint(riid, tmp)
            m_ConnectionPoint = tmp
            ' Replacing the list here discards nothing. The two fields are only ever set to
            ' Nothing together, so whenever Init runs, no helpers are still advised.
            m_aEventSinkHelpers = New ArrayList()
        End Sub

        ''' <summary>
        ''' Subscribes a handler by giving it its own sink and cookie, not by combining delegates.
        ''' Adding the same handler twice creates two helpers and two advised sinks, and needs two
        ''' remove calls to undo.
        ''' </summary>
        Public Sub add_WorkbookAfterXmlExport(ByVal param0 As AppEvents_WorkbookAfterXmlExportEventHandler) Implements AppEvents_Event.add_WorkbookAfterXmlExport
            ' Locking Me serializes every add and remove on this provider, because they share the
            ' list, the connection point and the lazy Init.
            SyncLock Me
                ' The Then branch is empty, so Init runs only when no connection point is held: on
                ' the first add, or on the first add after the last remove.
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                ' If Advise throws, the helper is never added to the list, so the list and its
                ' Count stay as they were. The cookie returned here is what Unadvise needs later.
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                ' This method fills only the WorkbookAfterXmlExport field. The remove methods tell
                ' which event a helper serves by checking which field holds a delegate.
                helper.m_WorkbookAfterXmlExportDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Unsubscribes by scanning the shared list for the first helper whose
        ''' WorkbookAfterXmlExport delegate Equals param0. Delegate equality compares target and
        ''' method, so a new delegate for the same method on the same object still matches.
        ''' </summary>
        Public Sub remove_WorkbookAfterXmlExport(ByVal param0 As AppEvents_WorkbookAfterXmlExportEventHandler) Implements AppEvents_Event.remove_WorkbookAfterXmlExport
            SyncLock Me
                ' The list is Nothing before any add and after the final removal. A remove call at
                ' those times does nothing rather than raising an error.
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                ' Count is read before RemoveAt and includes helpers for every event, not only
                ' this one.
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    ' Helpers serving other events have Nothing in this field and fail the first
                    ' test. That test also keeps Equals from being called on Nothing, and it means
                    ' a param0 of Nothing never matches.
                    If (Not (helper.m_WorkbookAfterXmlExportDelegate) Is Nothing) AndAlso (helper.m_WorkbookAfterXmlExportDelegate.Equals(param0)) Then
                        ' Removing inside a For over a count read earlier works only because the
                        ' loop exits right after. Going on would index past the shortened list.
                        m_aEventSinkHelpers.RemoveAt(i)

                        ' The helper is already out of the list when Unadvise runs, so it stays
                        ' removed locally even if Unadvise throws.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        ' Worked case: with helper A for this event and helper B for another
                        ' event, count is 2. A is removed and unadvised, and the loop exits,
                        ' leaving B and the connection point in place. If A were alone, count
                        ' would be 1 and the lines below would run.
                        If (count > 1) Then Exit For
                        ' The last helper is gone, so the COM reference is released and both
                        ' fields are set to Nothing together. That is the state Init expects when
                        ' the next add arrives.
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Follows the same steps as the other add methods: run Init if needed, Advise, record the
        ''' cookie on the helper, store the handler in its WorkbookBeforeXmlExport field, then list
        ''' the helper.
        ''' </summary>
        Public Sub add_WorkbookBeforeXmlExport(ByVal param0 As AppEvents_WorkbookBeforeXmlExportEventHandler) Implements AppEvents_Event.add_WorkbookBeforeXmlExport
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookBeforeXmlExportDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Matches only on the WorkbookBeforeXmlExport field, so a helper created by any other add
        ''' method is never removed here, even when it sits earlier in the list.
        ''' </summary>
        Public Sub remove_WorkbookBeforeXmlExport(ByVal param0 As AppEvents_WorkbookBeforeXmlExportEventHandler) Implements AppEvents_Event.remove_WorkbookBeforeXmlExport
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookBeforeXmlExportDelegate) Is Nothing) AndAlso (helper.m_WorkbookBeforeXmlExportDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Each call makes one Advise call on the COM source. The connection point is looked up
        ''' once and reused by every subscription until the last one is removed.
        ''' </summary>
        Public Sub add_WorkbookAfterXmlImport(ByVal param0 As AppEvents_WorkbookAfterXmlImportEventHandler) Implements AppEvents_Event.add_WorkbookAfterXmlImport
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookAfterXmlImportDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Example: in the list [X1, Y, X2], X1 and X2 hold equal WorkbookAfterXmlImport handlers.
        ''' One call removes only X1 at index 0, leaving [Y, X2]. A second call is needed to remove
        ''' X2.
        ''' </summary>
        Public Sub remove_WorkbookAfterXmlImport(ByVal param0 As AppEvents_WorkbookAfterXmlImportEventHandler) Implements AppEvents_Event.remove_WorkbookAfterXmlImport
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookAfterXmlImportDelegate) Is Nothing) AndAlso (helper.m_WorkbookAfterXmlImportDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Passing Nothing as the handler still advises a sink and lists the helper. No remove
        ''' method can match that helper later, because matching skips helpers whose field is
        ''' Nothing.
        ''' </summary>
        Public Sub add_WorkbookBeforeXmlImport(ByVal param0 As AppEvents_WorkbookBeforeXmlImportEventHandler) Implements AppEvents_Event.add_WorkbookBeforeXmlImport
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookBeforeXmlImportDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Does nothing if the list is Nothing or no helper matches. Unadvise is called only for
        ''' the helper actually removed, using the cookie its own Advise returned.
        ''' </summary>
        Public Sub remove_WorkbookBeforeXmlImport(ByVal param0 As AppEvents_WorkbookBeforeXmlImportEventHandler) Implements AppEvents_Event.remove_WorkbookBeforeXmlImport
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookBeforeXmlImportDelegate) Is Nothing) AndAlso (helper.m_WorkbookBeforeXmlImportDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Spaced out with blank lines, but the order matches the other adds: ensure the point
        ''' exists, Advise, store the cookie, store the handler, then list the helper.
        ''' </summary>
        Public Sub add_WorkbookSync(ByVal param0 As AppEvents_WorkbookSyncEventHandler) Implements AppEvents_Event.add_WorkbookSync
            SyncLock Me

                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookSyncDelegate = param0
                m_aEventSinkHelpers.Add(helper)

            End SyncLock
        End Sub

        ''' <summary>
        ''' Written with an explicit CType and an If/Else in place of the one-line Exit For. It
        ''' behaves the same as the other remove methods.
        ''' </summary>
        Public Sub remove_WorkbookSync(ByVal param0 As AppEvents_WorkbookSyncEventHandler) Implements AppEvents_Event.remove_WorkbookSync
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub

                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper
                    ' ArrayList items are Object, so the item is cast back to the sink helper
                    ' type. The add methods here store only AppEvents_SinkHelper instances in this
                    ' list.
                    helper = CType(m_aEventSinkHelpers.Item(i), AppEvents_SinkHelper)
                    If (Not (helper.m_WorkbookSyncDelegate) Is Nothing) AndAlso (helper.m_WorkbookSyncDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)

                        ' count > 1 means other helpers, for any event, are still advised on the
                        ' shared point, so the point must stay open.
                        If (count > 1) Then
                            Exit For
                        Else
                            ' Reached only when this was the sole helper. The list is set to
                            ' Nothing rather than left empty, so the Nothing check at the top of
                            ' every remove method returns early.
                            Marshal.ReleaseComObject(m_ConnectionPoint)
                            m_ConnectionPoint = Nothing
                            m_aEventSinkHelpers = Nothing
                            Exit For
                        End If
                    End If
                Next i
            End SyncLock
        End Sub

        ''' <summary>
        ''' The cookie is stored on the helper before the helper is listed, because remove methods
        ''' read m_dwCookie from the listed helper when they call Unadvise.
        ''' </summary>
        Public Sub add_WorkbookPivotTableOpenConnection(ByVal param0 As AppEvents_WorkbookPivotTableOpenConnectionEventHandler) Implements AppEvents_Event.add_WorkbookPivotTableOpenConnection
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookPivotTableOpenConnectionDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Index i is the helper's position among all listed subscriptions, so the earliest
        ''' matching WorkbookPivotTableOpenConnection subscription is the one removed.
        ''' </summary>
        Public Sub remove_WorkbookPivotTableOpenConnection(ByVal param0 As AppEvents_WorkbookPivotTableOpenConnectionEventHandler) Implements AppEvents_Event.remove_WorkbookPivotTableOpenConnection
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookPivotTableOpenConnectionDelegate) Is Nothing) AndAlso (helper.m_WorkbookPivotTableOpenConnectionDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Several threads may call add methods at the same time. The instance lock ensures only
        ''' one of them sees m_ConnectionPoint as Nothing and runs Init.
        ''' </summary>
        Public Sub add_WorkbookPivotTableCloseConnection(ByVal param0 As AppEvents_WorkbookPivotTableCloseConnectionEventHandler) Implements AppEvents_Event.add_WorkbookPivotTableCloseConnection
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookPivotTableCloseConnectionDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Example with one helper left: count is 1 and it matches at i = 0. RemoveAt empties the
        ''' list, Unadvise runs with its cookie, then the point is released and both fields are
        ''' reset.
        ''' </summary>
        Public Sub remove_WorkbookPivotTableCloseConnection(ByVal param0 As AppEvents_WorkbookPivotTableCloseConnectionEventHandler) Implements AppEvents_Event.remove_WorkbookPivotTableCloseConnection
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookPivotTableCloseConnectionDelegate) Is Nothing) AndAlso (helper.m_WorkbookPivotTableCloseConnectionDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Each handler lives in its own helper rather than in one multicast delegate, so each
        ''' subscription can be revoked on the COM side by its own cookie.
        ''' </summary>
        Public Sub add_SheetPivotTableUpdate(ByVal param0 As AppEvents_SheetPivotTableUpdateEventHandler) Implements AppEvents_Event.add_SheetPivotTableUpdate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetPivotTableUpdateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The lock is held across the COM calls Unadvise and ReleaseComObject. An add on another
        ''' thread waits until the point is either still live or fully reset.
        ''' </summary>
        Public Sub remove_SheetPivotTableUpdate(ByVal param0 As AppEvents_SheetPivotTableUpdateEventHandler) Implements AppEvents_Event.remove_SheetPivotTableUpdate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetPivotTableUpdateDelegate) Is Nothing) AndAlso (helper.m_SheetPivotTableUpdateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' After the last removal, this call makes a fresh FindConnectionPoint through Init,
        ''' because the old point was released and its field cleared.
        ''' </summary>
        Public Sub add_SheetFollowHyperlink(ByVal param0 As AppEvents_SheetFollowHyperlinkEventHandler) Implements AppEvents_Event.add_SheetFollowHyperlink
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetFollowHyperlinkDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The scan is linear in the number of helpers for all events, because one list holds them
        ''' all, and it stops at the first SheetFollowHyperlink match.
        ''' </summary>
        Public Sub remove_SheetFollowHyperlink(ByVal param0 As AppEvents_SheetFollowHyperlinkEventHandler) Implements AppEvents_Event.remove_SheetFollowHyperlink
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetFollowHyperlinkDelegate) Is Nothing) AndAlso (helper.m_SheetFollowHyperlinkDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The helper list is not Nothing when Add is reached. Either Init just created it, or it
        ''' was kept alongside the live connection point by an earlier add.
        ''' </summary>
        Public Sub add_WindowDeactivate(ByVal param0 As AppEvents_WindowDeactivateEventHandler) Implements AppEvents_Event.add_WindowDeactivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WindowDeactivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Exits without any COM call when nothing matches, so removing a handler that was never
        ''' added, or was already removed, has no effect.
        ''' </summary>
        Public Sub remove_WindowDeactivate(ByVal param0 As AppEvents_WindowDeactivateEventHandler) Implements AppEvents_Event.remove_WindowDeactivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WindowDeactivateDelegate) Is Nothing) AndAlso (helper.m_WindowDeactivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' param0 is stored as given. The listed helper keeps a reference to it until a matching
        ''' remove call takes that helper out of the list.
        ''' </summary>
        Public Sub add_WindowActivate(ByVal param0 As AppEvents_WindowActivateEventHandler) Implements AppEvents_Event.add_WindowActivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WindowActivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The count &gt; 1 test covers the whole list. Removing the last WindowActivate handler
        ''' while a helper for another event remains keeps the connection point open.
        ''' </summary>
        Public Sub remove_WindowActivate(ByVal param0 As AppEvents_WindowActivateEventHandler) Implements AppEvents_Event.remove_WindowActivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WindowActivateDelegate) Is Nothing) AndAlso (helper.m_WindowActivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Two subscriptions to WindowResize create two list entries with different cookies. Each
        ''' remove call retires one of them.
        ''' </summary>
        Public Sub add_WindowResize(ByVal param0 As AppEvents_WindowResizeEventHandler) Implements AppEvents_Event.add_WindowResize
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WindowResizeDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Unadvise follows RemoveAt under the same lock, so no other add or remove can see the
        ''' helper unlisted while it is still advised.
        ''' </summary>
        Public Sub remove_WindowResize(ByVal param0 As AppEvents_WindowResizeEventHandler) Implements AppEvents_Event.remove_WindowResize
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WindowResizeDelegate) Is Nothing) AndAlso (helper.m_WindowResizeDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' cookie is declared fresh on each call and filled through Advise's ByRef output before
        ''' being copied to the helper.
        ''' </summary>
        Public Sub add_WorkbookAddinUninstall(ByVal param0 As AppEvents_WorkbookAddinUninstallEventHandler) Implements AppEvents_Event.add_WorkbookAddinUninstall
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookAddinUninstallDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Only a helper whose WorkbookAddinUninstall field Equals param0 is removed. Its cookie,
        ''' not its list index, identifies it to the COM source.
        ''' </summary>
        Public Sub remove_WorkbookAddinUninstall(ByVal param0 As AppEvents_WorkbookAddinUninstallEventHandler) Implements AppEvents_Event.remove_WorkbookAddinUninstall
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookAddinUninstallDelegate) Is Nothing) AndAlso (helper.m_WorkbookAddinUninstallDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Listing the helper is the last step, so the list only ever contains helpers that were
        ''' advised successfully.
        ''' </summary>
        Public Sub add_WorkbookAddinInstall(ByVal param0 As AppEvents_WorkbookAddinInstallEventHandler) Implements AppEvents_Event.add_WorkbookAddinInstall
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookAddinInstallDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' When count is 1 and nothing matches, the loop ends with the point still held and the
        ''' list still holding that one helper.
        ''' </summary>
        Public Sub remove_WorkbookAddinInstall(ByVal param0 As AppEvents_WorkbookAddinInstallEventHandler) Implements AppEvents_Event.remove_WorkbookAddinInstall
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookAddinInstallDelegate) Is Nothing) AndAlso (helper.m_WorkbookAddinInstallDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' After Advise succeeds, this method takes no further path that could skip listing the
        ''' helper, so every advised sink created here can later be found by a remove call.
        ''' </summary>
        Public Sub add_WorkbookNewSheet(ByVal param0 As AppEvents_WorkbookNewSheetEventHandler) Implements AppEvents_Event.add_WorkbookNewSheet
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookNewSheetDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Removes at most one helper per call, the first whose WorkbookNewSheet delegate equals
        ''' param0, whatever events the helpers before it serve.
        ''' </summary>
        Public Sub remove_WorkbookNewSheet(ByVal param0 As AppEvents_WorkbookNewSheetEventHandler) Implements AppEvents_Event.remove_WorkbookNewSheet
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookNewSheetDelegate) Is Nothing) AndAlso (helper.m_WorkbookNewSheetDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Every add, whatever its event, goes through the same lock and the same shared connection
        ''' point, so subscription order across events matches list order.
        ''' </summary>
        Public Sub add_WorkbookBeforePrint(ByVal param0 As AppEvents_WorkbookBeforePrintEventHandler) Implements AppEvents_Event.add_WorkbookBeforePrint
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookBeforePrintDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Example: with list [P, Q], where Q holds the matching WorkbookBeforePrint handler, i
        ''' reaches 1, Q is removed and unadvised, and count 2 keeps P and the point alive.
        ''' </summary>
        Public Sub remove_WorkbookBeforePrint(ByVal param0 As AppEvents_WorkbookBeforePrintEventHandler) Implements AppEvents_Event.remove_WorkbookBeforePrint
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookBeforePrintDelegate) Is Nothing) AndAlso (helper.m_WorkbookBeforePrintDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The handler is copied into the helper after Advise has already returned the cookie. Both
        ''' are set before the helper is listed and visible to remove calls.
        ''' </summary>
        Public Sub add_WorkbookBeforeSave(ByVal param0 As AppEvents_WorkbookBeforeSaveEventHandler) Implements AppEvents_Event.add_WorkbookBeforeSave
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookBeforeSaveDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' A no-op on a Nothing list. Otherwise the match is found, the helper unlisted and
        ''' unadvised, and the point released only if the list had one entry.
        ''' </summary>
        Public Sub remove_WorkbookBeforeSave(ByVal param0 As AppEvents_WorkbookBeforeSaveEventHandler) Implements AppEvents_Event.remove_WorkbookBeforeSave
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookBeforeSaveDelegate) Is Nothing) AndAlso (helper.m_WorkbookBeforeSaveDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Shares the lazy set-up of the other adds: a released connection point is looked up again
        ''' here rather than reused.
        ''' </summary>
        Public Sub add_WorkbookBeforeClose(ByVal param0 As AppEvents_WorkbookBeforeCloseEventHandler) Implements AppEvents_Event.add_WorkbookBeforeClose
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookBeforeCloseDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The AndAlso short-circuit matters: without the Nothing test, Equals would be called on a
        ''' Nothing field for every helper of another event.
        ''' </summary>
        Public Sub remove_WorkbookBeforeClose(ByVal param0 As AppEvents_WorkbookBeforeCloseEventHandler) Implements AppEvents_Event.remove_WorkbookBeforeClose
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookBeforeCloseDelegate) Is Nothing) AndAlso (helper.m_WorkbookBeforeCloseDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Each WorkbookDeactivate subscription is independent. Removing one leaves any others, and
        ''' their cookies, untouched.
        ''' </summary>
        Public Sub add_WorkbookDeactivate(ByVal param0 As AppEvents_WorkbookDeactivateEventHandler) Implements AppEvents_Event.add_WorkbookDeactivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookDeactivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The COM reference is released here only when this helper was the sole entry, and then
        ''' under the same lock that add methods use to run Init.
        ''' </summary>
        Public Sub remove_WorkbookDeactivate(ByVal param0 As AppEvents_WorkbookDeactivateEventHandler) Implements AppEvents_Event.remove_WorkbookDeactivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookDeactivateDelegate) Is Nothing) AndAlso (helper.m_WorkbookDeactivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The instance lock is held across the Advise call, so concurrent adds are advised one at
        ''' a time, in the order the lock is taken.
        ''' </summary>
        Public Sub add_WorkbookActivate(ByVal param0 As AppEvents_WorkbookActivateEventHandler) Implements AppEvents_Event.add_WorkbookActivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookActivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Matching uses Equals, not reference identity, so the caller does not need the same
        ''' delegate object it passed to add_WorkbookActivate.
        ''' </summary>
        Public Sub remove_WorkbookActivate(ByVal param0 As AppEvents_WorkbookActivateEventHandler) Implements AppEvents_Event.remove_WorkbookActivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookActivateDelegate) Is Nothing) AndAlso (helper.m_WorkbookActivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' If Init or Advise throws, the lock is released by SyncLock and no partial helper is
        ''' listed.
        ''' </summary>
        Public Sub add_WorkbookOpen(ByVal param0 As AppEvents_WorkbookOpenEventHandler) Implements AppEvents_Event.add_WorkbookOpen
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_WorkbookOpenDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Example: list [H], where H holds a WorkbookOpen handler equal to param0. count is 1, H
        ''' is removed and unadvised, then the point is released and the list set to Nothing.
        ''' </summary>
        Public Sub remove_WorkbookOpen(ByVal param0 As AppEvents_WorkbookOpenEventHandler) Implements AppEvents_Event.remove_WorkbookOpen
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_WorkbookOpenDelegate) Is Nothing) AndAlso (helper.m_WorkbookOpenDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Produces one advised sink per SheetChange subscription. The COM source calls each
        ''' advised sink, and each stores only this event's delegate.
        ''' </summary>
        Public Sub add_SheetChange(ByVal param0 As AppEvents_SheetChangeEventHandler) Implements AppEvents_Event.add_SheetChange
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetChangeDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Helpers for other events are passed over without change. Only a SheetChange helper whose
        ''' delegate equals param0 is unlisted and unadvised.
        ''' </summary>
        Public Sub remove_SheetChange(ByVal param0 As AppEvents_SheetChangeEventHandler) Implements AppEvents_Event.remove_SheetChange
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetChangeDelegate) Is Nothing) AndAlso (helper.m_SheetChangeDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Takes the same path as the other adds. The cookie and the SheetCalculate delegate are
        ''' both set before the helper joins the shared list.
        ''' </summary>
        Public Sub add_SheetCalculate(ByVal param0 As AppEvents_SheetCalculateEventHandler) Implements AppEvents_Event.add_SheetCalculate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetCalculateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Because count is read before removal, a list of two where one is removed counts as more
        ''' than one, and the point is kept for the remaining helper.
        ''' </summary>
        Public Sub remove_SheetCalculate(ByVal param0 As AppEvents_SheetCalculateEventHandler) Implements AppEvents_Event.remove_SheetCalculate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetCalculateDelegate) Is Nothing) AndAlso (helper.m_SheetCalculateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Runs Init only while m_ConnectionPoint is Nothing, so a live connection point and its
        ''' helper list are never replaced here.
        ''' </summary>
        Public Sub add_SheetDeactivate(ByVal param0 As AppEvents_SheetDeactivateEventHandler) Implements AppEvents_Event.add_SheetDeactivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetDeactivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' If the list exists but holds no SheetDeactivate helper equal to param0, the loop runs to
        ''' count - 1 and exits with no change.
        ''' </summary>
        Public Sub remove_SheetDeactivate(ByVal param0 As AppEvents_SheetDeactivateEventHandler) Implements AppEvents_Event.remove_SheetDeactivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetDeactivateDelegate) Is Nothing) AndAlso (helper.m_SheetDeactivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The helper's other event fields are left untouched here, which keeps it invisible to
        ''' every remove method except remove_SheetActivate.
        ''' </summary>
        Public Sub add_SheetActivate(ByVal param0 As AppEvents_SheetActivateEventHandler) Implements AppEvents_Event.add_SheetActivate
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetActivateDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' The earliest matching SheetActivate helper is removed. Unadvise gets that helper's own
        ''' cookie, so other sinks stay advised.
        ''' </summary>
        Public Sub remove_SheetActivate(ByVal param0 As AppEvents_SheetActivateEventHandler) Implements AppEvents_Event.remove_SheetActivate
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetActivateDelegate) Is Nothing) AndAlso (helper.m_SheetActivateDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The Advise output cookie is the only link to this sink on the COM side. It is kept on
        ''' the helper so the matching remove call can revoke exactly this subscription.
        ''' </summary>
        Public Sub add_SheetBeforeRightClick(ByVal param0 As AppEvents_SheetBeforeRightClickEventHandler) Implements AppEvents_Event.add_SheetBeforeRightClick
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetBeforeRightClickDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' After this removal, if any helper for any event remains, the connection point stays held
        ''' for it.
        ''' </summary>
        Public Sub remove_SheetBeforeRightClick(ByVal param0 As AppEvents_SheetBeforeRightClickEventHandler) Implements AppEvents_Event.remove_SheetBeforeRightClick
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetBeforeRightClickDelegate) Is Nothing) AndAlso (helper.m_SheetBeforeRightClickDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Creates a new sink even when an equal SheetBeforeDoubleClick handler is already listed.
        ''' Duplicates are not detected.
        ''' </summary>
        Public Sub add_SheetBeforeDoubleClick(ByVal param0 As AppEvents_SheetBeforeDoubleClickEventHandler) Implements AppEvents_Event.add_SheetBeforeDoubleClick
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetBeforeDoubleClickDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Example: with three helpers and a match at i = 2, count is 3, the third helper is
        ''' removed and unadvised, and the loop exits with two helpers left.
        ''' </summary>
        Public Sub remove_SheetBeforeDoubleClick(ByVal param0 As AppEvents_SheetBeforeDoubleClickEventHandler) Implements AppEvents_Event.remove_SheetBeforeDoubleClick
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetBeforeDoubleClickDelegate) Is Nothing) AndAlso (helper.m_SheetBeforeDoubleClickDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' The list grows by exactly one helper per successful call, and the connection point is
        ''' fetched only when none is held.
        ''' </summary>
        Public Sub add_SheetSelectionChange(ByVal param0 As AppEvents_SheetSelectionChangeEventHandler) Implements AppEvents_Event.add_SheetSelectionChange
            SyncLock Me
                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_SheetSelectionChangeDelegate = param0
                m_aEventSinkHelpers.Add(helper)
            End SyncLock
        End Sub

        ''' <summary>
        ''' An empty scan leaves both fields as they were. Only a found match reaches Unadvise and,
        ''' when it was alone, the release below.
        ''' </summary>
        Public Sub remove_SheetSelectionChange(ByVal param0 As AppEvents_SheetSelectionChangeEventHandler) Implements AppEvents_Event.remove_SheetSelectionChange
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub
                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper = m_aEventSinkHelpers(i)
                    If (Not (helper.m_SheetSelectionChangeDelegate) Is Nothing) AndAlso (helper.m_SheetSelectionChangeDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)
                        If (count > 1) Then Exit For
                        Marshal.ReleaseComObject(m_ConnectionPoint)
                        m_ConnectionPoint = Nothing
                        m_aEventSinkHelpers = Nothing
                        Exit For
                    End If
                Next
            End SyncLock
        End Sub

        ''' <summary>
        ''' Spaced out with blank lines, but it follows the same order as every other add: ensure
        ''' the point, Advise, cookie, handler, list.
        ''' </summary>
        Public Sub add_NewWorkbook(ByVal param0 As AppEvents_NewWorkbookEventHandler) Implements AppEvents_Event.add_NewWorkbook
            SyncLock Me

                If Not (m_ConnectionPoint Is Nothing) Then
                Else
                    Init()
                End If
                Dim helper As AppEvents_SinkHelper = New AppEvents_SinkHelper()
                Dim cookie As Integer
                m_ConnectionPoint.Advise(helper, cookie)
                helper.m_dwCookie = cookie
                helper.m_NewWorkbookDelegate = param0
                m_aEventSinkHelpers.Add(helper)

            End SyncLock
        End Sub

        ''' <summary>
        ''' Uses an explicit CType on the list item and an If/Else around Exit For, but removes,
        ''' unadvises and releases exactly as the other remove methods do.
        ''' </summary>
        Public Sub remove_NewWorkbook(ByVal param0 As AppEvents_NewWorkbookEventHandler) Implements AppEvents_Event.remove_NewWorkbook
            SyncLock Me
                If m_aEventSinkHelpers Is Nothing Then Exit Sub

                Dim count As Integer = m_aEventSinkHelpers.Count
                Dim i As Integer
                For i = 0 To count - 1
                    Dim helper As AppEvents_SinkHelper
                    ' The cast is needed because ArrayList items are typed as Object. The add
                    ' methods here store only sink helpers in the list.
                    helper = CType(m_aEventSinkHelpers.Item(i), AppEvents_SinkHelper)
                    If (Not (helper.m_NewWorkbookDelegate) Is Nothing) AndAlso (helper.m_NewWorkbookDelegate.Equals(param0)) Then
                        m_aEventSinkHelpers.RemoveAt(i)

                        m_ConnectionPoint.Unadvise(helper.m_dwCookie)

                        ' count was read before RemoveAt, so a value above 1 means at least one
                        ' helper, for some event, is still listed and advised.
                        If (count > 1) Then
                            Exit For
                        Else
                            ' Sole-helper case: the COM reference is released, then both fields
                            ' are cleared, so the next add of any event runs Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint)
                            m_ConnectionPoint = Nothing
                            m_aEventSinkHelpers = Nothing
                            Exit For
                        End If
                    End If
                Next i
            End SyncLock
        End Sub

        ''' <summary>
        ''' Takes the event source as Object and casts it to a connection point container. No
        ''' connection point lookup happens until the first add method runs.
        ''' </summary>
        Public Sub New(ByVal param0 As Object)
            m_ConnectionPointContainer = CType(param0, UCOMIConnectionPointContainer)
        End Sub

        ''' <summary>
        ''' Calls Finalize directly, then SuppressFinalize so the garbage collector does not run
        ''' finalization again for this instance. Unlike the add and remove methods, Dispose takes
        ''' no lock.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Finalize()
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
