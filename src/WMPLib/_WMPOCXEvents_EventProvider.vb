Option Strict Off
Option Explicit On

Namespace WMPLib

    Partial Friend NotInheritable Class _WMPOCXEvents_EventProvider
        Implements IDisposable

        ''' <summary>
        ''' This provider links the player control's event connection point to .NET handlers. Every
        ''' add call advises the connection point with its own sink helper and cookie, and every
        ''' remove call unadvises exactly one of them. The container passed at construction is kept
        ''' so the connection point can be looked up lazily on the first add.
        ''' </summary>
        Private m_ConnectionPointContainer As System.Runtime.InteropServices.ComTypes.IConnectionPointContainer

        ''' <summary>
        ''' Holds one sink helper per successful add call, for all events together. Only the
        ''' delegate field of the helper's own event is set. This list and m_ConnectionPoint are set
        ''' together in Init and cleared together when the last helper goes, so they are either both
        ''' Nothing or both live.
        ''' </summary>
        Private m_aEventSinkHelpers As System.Collections.ArrayList

        ''' <summary>
        ''' Nothing means no subscription is live. Add methods test this field to decide whether to
        ''' call Init; remove methods test the list instead.
        ''' </summary>
        Private m_ConnectionPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint

        ''' <summary>
        ''' param0 must be the control's COM object. The cast queries it for
        ''' IConnectionPointContainer, so an object without that interface fails here with
        ''' InvalidCastException rather than on the first subscription. No connection point is
        ''' opened yet.
        ''' </summary>
        Public Sub New(ByVal param0 As Object)
            ' Both the list and the connection point start as Nothing. Every add method reads that
            ' as the cue to call Init before it advises anything.
            MyBase.New
            Me.m_ConnectionPointContainer = CType(param0,System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)
        End Sub

        ''' <summary>
        ''' Called only under the lock and only while m_ConnectionPoint is Nothing. It runs on the
        ''' first add and again on the first add after the last remove has released everything.
        ''' </summary>
        Private Sub Init()
            ' Starts as Nothing, so the field assignment below only copies what
            ' FindConnectionPoint wrote to its out parameter.
            Dim connectionPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint = Nothing
            ' The array must hold exactly 16 bytes or the Guid constructor throws
            ' ArgumentException. That constructor reads the first three GUID fields little-endian,
            ' so these bytes are not in the same order as the GUID's text form.
            Dim guidBytes As Byte() = New Byte(15) {81, 42, 245, 107, 74, 57, 211, 17, 177, 83, 0, 192, 79, 121, 250, 166}
            ' The ID is rebuilt on every Init call. It is the only input FindConnectionPoint gets
            ' for choosing which of the container's connection points to return.
            Dim IID_Event As System.Guid = New System.Guid(guidBytes)
            ' FindConnectionPoint reports a failed HRESULT as an exception here. Both fields then
            ' stay Nothing, the caller's Finally still releases the lock, and the next add call
            ' runs Init again.
            Me.m_ConnectionPointContainer.FindConnectionPoint(IID_Event,connectionPoint)
            ' Runs only if FindConnectionPoint returned normally. The CType changes nothing, since
            ' the local already has the IConnectionPoint type.
            Me.m_ConnectionPoint = CType(connectionPoint,System.Runtime.InteropServices.ComTypes.IConnectionPoint)
            ' A fresh list each time, so helpers tied to a released connection point are never
            ' mixed with cookies from a newly found one.
            Me.m_aEventSinkHelpers = New System.Collections.ArrayList()
        End Sub

        ''' <summary>
        ''' Subscribes one DomainChange handler. Each call gets its own sink helper and Advise
        ''' cookie, so adding the same delegate twice creates two helpers and takes two remove calls
        ''' to undo.
        ''' </summary>
        Public Sub add_DomainChange(ByVal param0 As WMPLib._WMPOCXEvents_DomainChangeEventHandler)
            ' Locks on this instance, so every add and remove for every event is serialized
            ' against the shared list and connection point. Enter sits outside the Try, so Exit in
            ' the Finally only runs for a lock that was actually taken.
            System.Threading.Monitor.Enter(Me)
            Try
                ' Tests the connection point, not the list. If Init succeeds but the first Advise
                ' throws, the connection point is set and the list is empty. A later add then
                ' skips Init and reuses both.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    ' Any exception from Init leaves this method before a helper exists, so
                    ' nothing is advised or listed for this call.
                    Init()
                End If
                ' A new helper per call. Helpers are never reused, so each one owns exactly one
                ' cookie and one delegate.
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                ' Zero is only the starting value. Advise replaces it through its out parameter.
                Dim cookie As Integer = 0
                ' Advise comes before the list add. If it throws, nothing has been recorded and
                ' the list is unchanged, so no unused cookie is kept for a later Unadvise.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                ' The cookie is the only key Unadvise accepts. Without it, the advised sink could
                ' never be detached.
                sinkHelper.m_dwCookie = cookie
                ' Only this one delegate field is set. Remove methods rely on that to tell which
                ' event a helper belongs to.
                sinkHelper.m_DomainChangeDelegate = param0
                ' The list grows at its end, so helpers stay in add order. Remove methods scan
                ' from index 0, so of two equal delegates the one added first is detached first.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                ' Finally runs on a normal return and on any exception from Init or Advise, so the
                ' lock taken above is handed back on every path out of the Try.
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one DomainChange handler: the first helper whose delegate equals param0.
        ''' Removing a handler that was never added, or removing when nothing is subscribed, changes
        ''' nothing.
        ''' </summary>
        Public Sub remove_DomainChange(ByVal param0 As WMPLib._WMPOCXEvents_DomainChangeEventHandler)
            ' Takes the same instance lock as every add, so no helper can be added or removed
            ' while this scan reads the list.
            System.Threading.Monitor.Enter(Me)
            Try
                ' Nothing here means no add has succeeded yet, or the last handler has already
                ' released the connection point.
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Read once before the loop. The loop exits right after its only RemoveAt, so
                    ' the stale bound is never used to index the shorter list.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    ' Starts at the front of the list, so the earliest-added matching helper is
                    ' the one found.
                    Dim index As Integer = 0
                    ' A list can exist yet be empty: Init created it, but the Advise after it
                    ' threw. Do...Loop While tests only at the bottom, so without this guard the
                    ' body would read index 0 of an empty list.
                    If (0 < count) Then
                        Do
                            ' Only the add methods put items in this list, and each one adds a
                            ' helper, so every stored item casts back to the helper type.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' One list holds helpers for every event, and only one delegate field
                            ' is set on each helper, so a helper for another event has Nothing
                            ' here and the null test skips it. Delegate.Equals compares target and
                            ' method, so a new delegate built from the same method on the same
                            ' object still matches.
                            If ((Not sinkHelper.m_DomainChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DomainChangeDelegate.Equals(param0)) Then
                                ' The helper leaves the list before Unadvise. If Unadvise throws,
                                ' the helper is already gone and the exception passes out after
                                ' the Finally releases the lock.
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Unadvise takes the cookie saved at add time, not the helper. If
                                ' it throws while count is 1, the release steps below are skipped.
                                ' The list is then left empty but not Nothing, and the connection
                                ' point stays held, so the next add reuses it without calling
                                ' Init.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Count was read before RemoveAt, so it still includes the helper
                                ' just removed. Example: with one helper left, count is 1, the
                                ' list is now empty and the connection point is released. With
                                ' count 2, one helper remains and the link stays open.
                                If (count <= 1) Then
                                    ' Drops the runtime wrapper's reference to the connection
                                    ' point. Init looks it up again on the next add.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    ' Cleared right after the release, so no later call reaches
                                    ' the released wrapper through this field. The add methods
                                    ' test this field to decide whether Init must run.
                                    Me.m_ConnectionPoint = Nothing
                                    ' Clearing both fields restores the starting state. The next
                                    ' add then calls Init, and later removes stop at the outer
                                    ' Nothing test.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                ' Only the first match goes. A delegate added twice keeps its
                                ' second helper until a second remove call.
                                Exit Do
                            End If
                            ' Reached only for a helper that did not match. Example: list [Click
                            ' helper, DomainChange helper], count 2. Index 0 has Nothing here and
                            ' is skipped, index becomes 1, and the DomainChange helper is tested
                            ' next.
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                ' Releases the lock even if Unadvise or ReleaseComObject threw.
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one SwitchedToPlayerApplication handler. If m_ConnectionPoint is Nothing,
        ''' Init opens it first, and a failure there leaves no helper in the list.
        ''' </summary>
        Public Sub add_SwitchedToPlayerApplication(ByVal param0 As WMPLib._WMPOCXEvents_SwitchedToPlayerApplicationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Whether Init runs depends only on this field. A connection point that is already
                ' held is reused, so helpers for all events are advised on the same one.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' The helper is advised before any delegate field is set on it. Only the cookie
                ' and this event's field are assigned afterwards.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_SwitchedToPlayerApplicationDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_SwitchedToPlayerApplicationDelegate equals param0.
        ''' Helpers for other events have this field Nothing and are passed over.
        ''' </summary>
        Public Sub remove_SwitchedToPlayerApplication(ByVal param0 As WMPLib._WMPOCXEvents_SwitchedToPlayerApplicationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: the list holds a MouseUp helper and then two
                    ' SwitchedToPlayerApplication helpers for the same delegate, so count is 3.
                    ' The first of those two, at index 1, is removed. Count 3 is above 1, so the
                    ' connection point stays.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_SwitchedToPlayerApplicationDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_SwitchedToPlayerApplicationDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Inside the loop, count is at least 1 because of the guard above,
                                ' so this test is true exactly when count is 1.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            ' Moves past a helper that belongs to another event or holds a
                            ' different delegate. The loop ends once index reaches the snapshot
                            ' count.
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a SwitchedToControl handler through a new helper with its own cookie. The whole
        ''' step runs under the instance lock shared by all add and remove methods.
        ''' </summary>
        Public Sub add_SwitchedToControl(ByVal param0 As WMPLib._WMPOCXEvents_SwitchedToControlEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Under the lock, two threads adding at once cannot both see Nothing here and both
                ' call Init. The second one sees the field that Init has already set.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' param0 is stored as given. If it is Nothing, the helper is still advised and
                ' listed, but no remove call can match it, because each remove skips helpers whose
                ' field is Nothing. Such a helper then keeps the list non-empty.
                sinkHelper.m_SwitchedToControlDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one SwitchedToControl helper. When it was the last helper of any event, the
        ''' connection point is released and both fields return to Nothing.
        ''' </summary>
        Public Sub remove_SwitchedToControl(ByVal param0 As WMPLib._WMPOCXEvents_SwitchedToControlEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Before any add, or after the last release, this is Nothing, and the call returns
                ' without touching m_ConnectionPoint.
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_SwitchedToControlDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_SwitchedToControlDelegate.Equals(param0)) Then
                                ' RemoveAt shifts every item after index one place to the left.
                                ' Exit Do follows soon after, so the loop never reads the shifted
                                ' positions.
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one PlayerDockedStateChange handler. The cookie is stored on the helper
        ''' before the helper enters the list, so a listed helper always has a usable cookie.
        ''' </summary>
        Public Sub add_PlayerDockedStateChange(ByVal param0 As WMPLib._WMPOCXEvents_PlayerDockedStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Once advised, the connection point holds this helper as a sink until Unadvise is
                ' called with the cookie returned here.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_PlayerDockedStateChangeDelegate = param0
                ' Listing comes last, so if any step above throws, nothing is listed for this call
                ' and no remove can reach a half-built helper.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_PlayerDockedStateChangeDelegate equals param0. An
        ''' unknown delegate, or an empty or Nothing list, leaves everything as it was.
        ''' </summary>
        Public Sub remove_PlayerDockedStateChange(ByVal param0 As WMPLib._WMPOCXEvents_PlayerDockedStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' The list is untyped, so each item is read as Object and cast back to
                            ' the helper type before its delegate field can be read.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlayerDockedStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlayerDockedStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Example: an Error helper and this PlayerDockedStateChange helper
                                ' are listed, so count is 2. After RemoveAt only the Error helper
                                ' is left, and 2 <= 1 is false, so the connection point stays open
                                ' for it.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PlayerReconnect handler. Each call advises separately, so the same delegate added
        ''' twice is advised twice.
        ''' </summary>
        Public Sub add_PlayerReconnect(ByVal param0 As WMPLib._WMPOCXEvents_PlayerReconnectEventHandler)
            ' Monitor.Enter on Me means any other code that locks this provider instance also
            ' blocks every add and remove until it releases the lock.
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_PlayerReconnectDelegate = param0
                ' Example: two adds of delegate d and then one of e give the list [d helper, d
                ' helper, e helper]. The first remove_PlayerReconnect(d) then takes index 0 and
                ' leaves the other two in order.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one PlayerReconnect helper per call. The count check treats count 1 as "this was
        ''' the last helper" and releases the connection point.
        ''' </summary>
        Public Sub remove_PlayerReconnect(ByVal param0 As WMPLib._WMPOCXEvents_PlayerReconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' Delegate.Equals returns False for a Nothing argument, so removing
                            ' Nothing never matches and leaves the list as it is.
                            If ((Not sinkHelper.m_PlayerReconnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlayerReconnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' ReleaseComObject returns the remaining wrapper count, which
                                    ' is not read here. The field is cleared just below whatever
                                    ' that count is.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one Click handler. Advise runs before the list add, so a failed Advise
        ''' records nothing.
        ''' </summary>
        Public Sub add_Click(ByVal param0 As WMPLib._WMPOCXEvents_ClickEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init is reached only while the lock is held, which is the condition that every
                ' caller of Init keeps.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                ' The cookie is copied onto the helper. remove_Click gets only the delegate, so it
                ' can find the helper by that delegate and read back the cookie Unadvise needs.
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_ClickDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_ClickDelegate equals param0. Helpers for other events
        ''' carry Nothing in this field and are skipped by the null test.
        ''' </summary>
        Public Sub remove_Click(ByVal param0 As WMPLib._WMPOCXEvents_ClickEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Worked trace: list [Click d, Click e], remove_Click(e). count is 2. Index 0
                    ' holds d, which does not equal e. Index 1 holds e, which is removed and
                    ' unadvised. One helper remains, so the link stays open.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_ClickDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_ClickDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Unadvise comes after RemoveAt, so even when it throws, the
                                ' helper is no longer listed. A repeated remove_Click then cannot
                                ' pass the same cookie to Unadvise a second time.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a DoubleClick handler with its own sink helper. Init runs first if no connection
        ''' point is held.
        ''' </summary>
        Public Sub add_DoubleClick(ByVal param0 As WMPLib._WMPOCXEvents_DoubleClickEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' If Advise throws, the new helper is dropped here and its cookie is never stored.
                ' Any Init work done by this call stays in place.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_DoubleClickDelegate = param0
                ' The list keeps a reference to the helper for as long as it is subscribed,
                ' alongside the connection point that holds it as a sink.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one DoubleClick helper. If other helpers remain for any event, the connection
        ''' point stays open.
        ''' </summary>
        Public Sub remove_DoubleClick(ByVal param0 As WMPLib._WMPOCXEvents_DoubleClickEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Testing the list rather than the connection point covers both Nothing states,
                ' since Init sets the two together and the release branch clears them together.
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DoubleClickDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DoubleClickDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Example: three helpers are listed, for DoubleClick, KeyUp and
                                ' MouseMove. Removing the DoubleClick one reads count 3, so the
                                ' link stays open until the other two are removed as well.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one KeyDown handler, advised separately from every other handler under the
        ''' instance lock.
        ''' </summary>
        Public Sub add_KeyDown(ByVal param0 As WMPLib._WMPOCXEvents_KeyDownEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Checked on every add, not only the first. The last remove sets the field back to
                ' Nothing, and the next add must then look the connection point up again.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Each helper carries one event's delegate, so a single list can mix helpers for
                ' KeyDown, KeyUp and every other event, and each remove still tells them apart.
                sinkHelper.m_KeyDownDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_KeyDownDelegate equals param0. Only one match is taken
        ''' per call.
        ''' </summary>
        Public Sub remove_KeyDown(ByVal param0 As WMPLib._WMPOCXEvents_KeyDownEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' KeyDown helpers holding other delegates fail the test below, and so
                            ' do helpers for other events. The loop simply moves on to the next
                            ' index.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_KeyDownDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_KeyDownDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' The release path runs only when this remove has emptied the
                                ' whole list. It does not run when the last KeyDown helper goes
                                ' while other events still have helpers.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a KeyPress handler. A helper enters the list only after Advise has returned its
        ''' cookie.
        ''' </summary>
        Public Sub add_KeyPress(ByVal param0 As WMPLib._WMPOCXEvents_KeyPressEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The lock makes this test and Init a single step with respect to other adds and
                ' removes. A remove cannot clear the field between this test and the Advise below.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_KeyPressDelegate = param0
                ' From this line on, the helper counts toward the list size that the remove
                ' methods use to decide when to release the connection point.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one KeyPress helper. When the list held only that helper, the connection point
        ''' is released and the next add calls Init again.
        ''' </summary>
        Public Sub remove_KeyPress(ByVal param0 As WMPLib._WMPOCXEvents_KeyPressEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Only this snapshot bounds the loop. The lock keeps other threads from
                    ' changing the list during the scan, and the loop leaves right after its only
                    ' removal, so the snapshot is never used against a shorter list.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_KeyPressDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_KeyPressDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                ' Leaves at the first match, even if later helpers hold an equal
                                ' KeyPress delegate. Those helpers stay advised.
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one KeyUp handler through a new helper. Only m_KeyUpDelegate is set on it.
        ''' </summary>
        Public Sub add_KeyUp(ByVal param0 As WMPLib._WMPOCXEvents_KeyUpEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' A failed Advise is reported here as an exception. No cookie then exists, and
                ' there is nothing for a remove to undo.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Only the KeyUp field is assigned. This method leaves the helper's other delegate
                ' fields as the helper was created.
                sinkHelper.m_KeyUpDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_KeyUpDelegate equals param0. Delegate.Equals matches an
        ''' equal target and method, not only the same instance.
        ''' </summary>
        Public Sub remove_KeyUp(ByVal param0 As WMPLib._WMPOCXEvents_KeyUpEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' Matching is by value, but only for the same method and target. A
                            ' handler for a different method, or the same method on a different
                            ' object, does not match, even when the signature is the same.
                            If ((Not sinkHelper.m_KeyUpDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_KeyUpDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' With this set to Nothing, the next remove of any event
                                    ' returns at the outer test without scanning.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a MouseDown handler. If Init or Advise throws, the Finally still releases the lock
        ''' and no helper is kept.
        ''' </summary>
        Public Sub add_MouseDown(ByVal param0 As WMPLib._WMPOCXEvents_MouseDownEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' On the first MouseDown add, or the first add after everything was removed, this
                ' runs Init, which looks up the connection point by interface ID.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_MouseDownDelegate = param0
                ' Example: the list is [Click helper] before this call and [Click helper,
                ' MouseDown helper] after it. Both helpers are advised on the one connection point
                ' that Init found.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one MouseDown helper. Calling this when nothing is subscribed is a no-op,
        ''' because the list is then Nothing.
        ''' </summary>
        Public Sub remove_MouseDown(ByVal param0 As WMPLib._WMPOCXEvents_MouseDownEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MouseDown d], count 1. Index 0 matches, the list empties and
                    ' Unadvise runs. Since count is 1, the connection point is released and both
                    ' fields go back to Nothing.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' AndAlso short-circuits, so Equals is never called on a Nothing
                            ' field. The Nothing test must stay first.
                            If ((Not sinkHelper.m_MouseDownDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MouseDownDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MouseMove handler, each call with its own cookie and helper.
        ''' </summary>
        Public Sub add_MouseMove(ByVal param0 As WMPLib._WMPOCXEvents_MouseMoveEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' The helper object passed here is what the connection point will call. The
                ' provider itself is never advised.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_MouseMoveDelegate = param0
                ' The list is the provider's only record of live subscriptions. A helper that was
                ' advised but never listed could not be found by any remove.
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_MouseMoveDelegate equals param0. The list count is
        ''' taken before removal, so 1 means the list has just become empty.
        ''' </summary>
        Public Sub remove_MouseMove(ByVal param0 As WMPLib._WMPOCXEvents_MouseMoveEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MouseMove d, MouseMove d], count 2. remove_MouseMove(d) takes
                    ' index 0. Count 2 is above 1, so the second helper stays advised and the
                    ' connection point stays open.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MouseMoveDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MouseMoveDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Unadvise detaches only the sink advised with this cookie. Other
                                ' helpers, including other MouseMove helpers, stay advised.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a MouseUp handler. Init runs only while m_ConnectionPoint is Nothing.
        ''' </summary>
        Public Sub add_MouseUp(ByVal param0 As WMPLib._WMPOCXEvents_MouseUpEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' A connection point that is already held is never looked up again. Only a
                ' releasing remove clears this field.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                ' Stored before the helper is listed, so a remove that finds the helper reads the
                ' cookie from Advise, never the starting zero.
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_MouseUpDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one MouseUp helper. Helpers for other events stay advised and keep the
        ''' connection point open.
        ''' </summary>
        Public Sub remove_MouseUp(ByVal param0 As WMPLib._WMPOCXEvents_MouseUpEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' When nothing is subscribed, the call ends here. No exception is raised for
                ' removing a handler that was never added.
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MouseUpDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MouseUpDelegate.Equals(param0)) Then
                                ' Removed from the list before Unadvise. The local variable still
                                ' references the helper, so its cookie can be read after the
                                ' removal.
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one DeviceConnect handler through a new, separately advised helper.
        ''' </summary>
        Public Sub add_DeviceConnect(ByVal param0 As WMPLib._WMPOCXEvents_DeviceConnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init throws if the container has no connection point for the event interface ID.
                ' This add then fails without changing either field.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' A second add of the same handler creates another helper here instead of reusing
                ' the first. Duplicates are not detected.
                sinkHelper.m_DeviceConnectDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_DeviceConnectDelegate equals param0. A second copy of
        ''' the same delegate needs a second call.
        ''' </summary>
        Public Sub remove_DeviceConnect(ByVal param0 As WMPLib._WMPOCXEvents_DeviceConnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' count is read once under the lock. Example: list [DeviceConnect d, Click e,
                    ' DeviceConnect d]. remove_DeviceConnect(d) removes index 0 and leaves [Click
                    ' e, DeviceConnect d].
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DeviceConnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceConnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Because count was read before RemoveAt, 1 here means the list is
                                ' now empty. With count 2 or more, at least one helper is still
                                ' listed.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a DeviceDisconnect handler. The cookie from Advise is stored so the matching remove
        ''' can unadvise it.
        ''' </summary>
        Public Sub add_DeviceDisconnect(ByVal param0 As WMPLib._WMPOCXEvents_DeviceDisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The order of adds across events does not matter to Init. Whichever add comes
                ' first while the field is Nothing performs the lookup.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Both arguments matter: the helper becomes the sink, and cookie receives the ID
                ' that Unadvise will need.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_DeviceDisconnectDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one DeviceDisconnect helper. When it was the only helper left, both fields are
        ''' reset to Nothing.
        ''' </summary>
        Public Sub remove_DeviceDisconnect(ByVal param0 As WMPLib._WMPOCXEvents_DeviceDisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' The cast reads items by position. With the guard and bound above,
                            ' index always lies between 0 and count minus 1 when it runs.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DeviceDisconnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceDisconnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' The wrapper is released only after the last Unadvise, so
                                    ' every Unadvise call runs against a connection point that has
                                    ' not been released.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one DeviceStatusChange handler under the instance lock, advising before the
        ''' helper is listed.
        ''' </summary>
        Public Sub add_DeviceStatusChange(ByVal param0 As WMPLib._WMPOCXEvents_DeviceStatusChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: the first add of any event on a new provider finds this field Nothing.
                ' Init finds the connection point and creates an empty list, and this helper
                ' becomes list item 0.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The delegate is assigned after Advise has already connected the helper, and
                ' before the helper is listed.
                sinkHelper.m_DeviceStatusChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_DeviceStatusChangeDelegate equals param0. Other events'
        ''' helpers are skipped because this field is Nothing on them.
        ''' </summary>
        Public Sub remove_DeviceStatusChange(ByVal param0 As WMPLib._WMPOCXEvents_DeviceStatusChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' A match needs a non-Nothing DeviceStatusChange field that also
                            ' equals param0. Helpers that fail either test are left in place, and
                            ' the index moves on.
                            If ((Not sinkHelper.m_DeviceStatusChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceStatusChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' The next add of any event will run Init and start a fresh
                                    ' list.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a DeviceSyncStateChange handler with its own helper and cookie.
        ''' </summary>
        Public Sub add_DeviceSyncStateChange(ByVal param0 As WMPLib._WMPOCXEvents_DeviceSyncStateChangeEventHandler)
            ' The lock object is this provider, shared by every add and remove for every event, so
            ' subscription changes for different events still run one at a time.
            System.Threading.Monitor.Enter(Me)
            Try
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Between Advise and the list add, the helper is advised but not yet listed. The
                ' lock keeps every remove from running in that gap.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_DeviceSyncStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one DeviceSyncStateChange helper. An unknown delegate leaves the list and
        ''' connection point untouched.
        ''' </summary>
        Public Sub remove_DeviceSyncStateChange(ByVal param0 As WMPLib._WMPOCXEvents_DeviceSyncStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' count 0 occurs only when the list exists but holds nothing, and the guard
                    ' below handles that case by skipping the scan.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DeviceSyncStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceSyncStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' If the connection point rejects the cookie, Unadvise throws
                                ' after the helper has already left the list, so the list no
                                ' longer counts it.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one DeviceSyncError handler. Init opens the connection point first when none
        ''' is held.
        ''' </summary>
        Public Sub add_DeviceSyncError(ByVal param0 As WMPLib._WMPOCXEvents_DeviceSyncErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The test and Init sit inside the Try, so an exception from Init still reaches
                ' the Finally that exits the monitor.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Only after this line does the helper carry a handler. Until now it holds only
                ' its cookie.
                sinkHelper.m_DeviceSyncErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_DeviceSyncErrorDelegate equals param0, and releases
        ''' the connection point if that emptied the list.
        ''' </summary>
        Public Sub remove_DeviceSyncError(ByVal param0 As WMPLib._WMPOCXEvents_DeviceSyncErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: four helpers are listed, and only the last is a DeviceSyncError
                    ' helper equal to param0. Indexes 0 to 2 are skipped and index 3 is removed.
                    ' Count 4 keeps the connection point.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DeviceSyncErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceSyncErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Reached only when this call removed the final helper of any
                                    ' event. The provider then holds no connection point until the
                                    ' next add.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CreatePartnershipComplete handler. A failed Advise leaves the list unchanged.
        ''' </summary>
        Public Sub add_CreatePartnershipComplete(ByVal param0 As WMPLib._WMPOCXEvents_CreatePartnershipCompleteEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init creates the list as well as finding the connection point, so the list add
                ' at the end of this method has a list to add to.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' This assignment is what lets remove_CreatePartnershipComplete recognize the
                ' helper later. No other record ties the helper to this event.
                sinkHelper.m_CreatePartnershipCompleteDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one CreatePartnershipComplete helper. Only the first match is taken.
        ''' </summary>
        Public Sub remove_CreatePartnershipComplete(ByVal param0 As WMPLib._WMPOCXEvents_CreatePartnershipCompleteEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Taken before the scan, count is also the list size before removal, which the
                    ' release test below depends on.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CreatePartnershipCompleteDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CreatePartnershipCompleteDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' Inside this branch the list is already empty, so dropping it
                                    ' loses no helper. Every helper added in this cycle has been
                                    ' removed.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one DeviceEstimation handler through a new helper that has only
        ''' m_DeviceEstimationDelegate set.
        ''' </summary>
        Public Sub add_DeviceEstimation(ByVal param0 As WMPLib._WMPOCXEvents_DeviceEstimationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' If an earlier Init threw, this field is still Nothing, so this add simply tries
                ' the lookup again.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: after three adds across events, the list holds three helpers and the
                ' connection point has three advised sinks, one per cookie.
                sinkHelper.m_DeviceEstimationDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_DeviceEstimationDelegate equals param0. If nothing is
        ''' subscribed, the list is Nothing and the call returns at once.
        ''' </summary>
        Public Sub remove_DeviceEstimation(ByVal param0 As WMPLib._WMPOCXEvents_DeviceEstimationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' When the list holds only helpers for other events, every pass fails the
                    ' test, index reaches count, and the call ends with nothing removed.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DeviceEstimationDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DeviceEstimationDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' The cookie belongs to this one helper, so other DeviceEstimation
                                ' helpers with equal delegates stay advised under their own
                                ' cookies.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CdromRipStateChange handler, advised on its own cookie.
        ''' </summary>
        Public Sub add_CdromRipStateChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromRipStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Only add methods open the connection point. Remove methods never call Init.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' A separate helper per subscription means each one can be detached alone, without
                ' affecting other CdromRipStateChange handlers.
                sinkHelper.m_CdromRipStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one CdromRipStateChange helper. Count 1 before removal means this was the last
        ''' helper, so the connection point is released.
        ''' </summary>
        Public Sub remove_CdromRipStateChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromRipStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' Worked trace: list [CdromRipStateChange d], remove called with e,
                            ' which does not equal d. Index 0 fails the Equals test and index
                            ' becomes 1. Then 1 < 1 is false, so the loop ends with the helper
                            ' still listed.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromRipStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromRipStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Reached with count 1. The list is empty after RemoveAt, and
                                    ' Unadvise has detached its final sink.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one CdromRipMediaError handler. The helper is listed only after its cookie is
        ''' stored.
        ''' </summary>
        Public Sub add_CdromRipMediaError(ByVal param0 As WMPLib._WMPOCXEvents_CdromRipMediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Because the field is checked under the lock, a remove that is releasing the
                ' connection point on another thread has finished before this test runs.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Until the list add, the helper exists only in this local. If Advise throws, the
                ' provider keeps no reference to it.
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_CdromRipMediaErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_CdromRipMediaErrorDelegate equals param0. Helpers for
        ''' other events are passed over.
        ''' </summary>
        Public Sub remove_CdromRipMediaError(ByVal param0 As WMPLib._WMPOCXEvents_CdromRipMediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: the list is [CdromRipMediaError d], and remove is called twice with
                    ' d. The first call removes the helper and releases the link. The second finds
                    ' the list Nothing and returns.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromRipMediaErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromRipMediaErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Whether the link closes depends on the whole list, not on how
                                ' many CdromRipMediaError helpers there were.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CdromBurnStateChange handler. Repeated adds of one delegate create repeated
        ''' helpers.
        ''' </summary>
        Public Sub add_CdromBurnStateChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' After a release by any remove, this field is Nothing again, and the next
                ' CdromBurnStateChange add performs a fresh lookup.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: adding d and then d again gives two helpers whose CdromBurnStateChange
                ' fields hold equal delegates but whose cookies differ.
                sinkHelper.m_CdromBurnStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one CdromBurnStateChange helper. Other live helpers keep the connection point
        ''' open.
        ''' </summary>
        Public Sub remove_CdromBurnStateChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' The scan visits helpers in the order they were added, across all events.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromBurnStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromBurnStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Runs after the helper has left the list but before the release
                                ' test, so the release, when it happens, follows the last
                                ' Unadvise.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one CdromBurnMediaError handler, running Init first if the connection point
        ''' is Nothing.
        ''' </summary>
        Public Sub add_CdromBurnMediaError(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnMediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init and Advise both run inside the Try. A failure in either one releases the
                ' lock through the Finally.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The delegate field is the only key the remove methods use to find this helper.
                ' The cookie is never searched on.
                sinkHelper.m_CdromBurnMediaErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_CdromBurnMediaErrorDelegate equals param0. Calling it
        ''' with nothing subscribed does nothing.
        ''' </summary>
        Public Sub remove_CdromBurnMediaError(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnMediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [KeyDown d, CdromBurnMediaError e, CdromBurnMediaError e],
                    ' count 3. Removing e removes index 1 and leaves [KeyDown d,
                    ' CdromBurnMediaError e].
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromBurnMediaErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromBurnMediaErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' With count 3 as in that example, this branch is skipped, and the
                                ' connection point keeps serving the two remaining helpers.
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CdromBurnError handler with a new helper and its own Advise cookie.
        ''' </summary>
        Public Sub add_CdromBurnError(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Each provider object keeps its own connection point, list and lock. Nothing here
                ' is shared between instances.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' param0 is not checked. A Nothing delegate is advised and listed, but
                ' remove_CdromBurnError cannot find it again, because it skips Nothing fields.
                sinkHelper.m_CdromBurnErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one CdromBurnError helper, and releases the connection point when the list held
        ''' only that helper.
        ''' </summary>
        Public Sub remove_CdromBurnError(ByVal param0 As WMPLib._WMPOCXEvents_CdromBurnErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' This read and the scan happen under one lock, so the size cannot change
                    ' between them.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromBurnErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromBurnErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' After this release, the connection point is not used again
                                    ' through this field. The next add looks it up again through
                                    ' Init.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one LibraryConnect handler under the shared instance lock.
        ''' </summary>
        Public Sub add_LibraryConnect(ByVal param0 As WMPLib._WMPOCXEvents_LibraryConnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Until the first add of any event, the container passed at construction is the
                ' only COM object this provider holds.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' remove_LibraryConnect later finds this helper by comparing this field with its
                ' argument.
                sinkHelper.m_LibraryConnectDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_LibraryConnectDelegate equals param0. Delegate.Equals
        ''' matches an equal target and method.
        ''' </summary>
        Public Sub remove_LibraryConnect(ByVal param0 As WMPLib._WMPOCXEvents_LibraryConnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' The cast yields the helper at this index. Its LibraryConnect field
                            ' is Nothing unless add_LibraryConnect listed it.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_LibraryConnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_LibraryConnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' This releases only this provider's wrapper reference to the
                                    ' connection point. The container held since construction is
                                    ' kept.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a LibraryDisconnect handler. If Advise throws, no helper or cookie is recorded.
        ''' </summary>
        Public Sub add_LibraryDisconnect(ByVal param0 As WMPLib._WMPOCXEvents_LibraryDisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Skipped on every add after the first while the connection point stays held, so
                ' later adds cost only an Advise.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' One helper, one delegate, one cookie: remove relies on this relation when it
                ' unadvises the helper it finds.
                sinkHelper.m_LibraryDisconnectDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one LibraryDisconnect helper. Only one match is removed per call.
        ''' </summary>
        Public Sub remove_LibraryDisconnect(ByVal param0 As WMPLib._WMPOCXEvents_LibraryDisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [LibraryDisconnect d, LibraryConnect d2], remove called with
                    ' d. Index 0 matches at once and count is 2, so the LibraryConnect helper
                    ' keeps the link open.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_LibraryDisconnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_LibraryDisconnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' After this, the provider is in the same state as right after
                                    ' construction: container held, no connection point, no list.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one FolderScanStateChange handler through a separately advised helper.
        ''' </summary>
        Public Sub add_FolderScanStateChange(ByVal param0 As WMPLib._WMPOCXEvents_FolderScanStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The list and the connection point come from the same Init call, so they always
                ' belong to the same cycle.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' A later remove_FolderScanStateChange with an equal delegate detaches this
                ' helper. If an earlier helper holds an equal delegate, that one goes first.
                sinkHelper.m_FolderScanStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_FolderScanStateChangeDelegate equals param0. The null
        ''' test skips helpers of every other event.
        ''' </summary>
        Public Sub remove_FolderScanStateChange(ByVal param0 As WMPLib._WMPOCXEvents_FolderScanStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            ' Example: list [FolderScanStateChange d], remove called with d. The
                            ' cast yields that helper at index 0, the test matches, and the
                            ' single-helper path releases the link.
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_FolderScanStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_FolderScanStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                ' Later FolderScanStateChange helpers equal to param0 stay listed
                                ' and advised after this exit.
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a StringCollectionChange handler. Init runs only when no connection point is held.
        ''' </summary>
        Public Sub add_StringCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_StringCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The instance lock taken above keeps this read consistent with Init and with the
                ' release done by the removes.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: adds of StringCollectionChange handlers d, e and d list three helpers.
                ' Removing d twice leaves only the e helper.
                sinkHelper.m_StringCollectionChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one StringCollectionChange helper. When it was the last helper of any event,
        ''' both fields return to Nothing.
        ''' </summary>
        Public Sub remove_StringCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_StringCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [StringCollectionChange e, StringCollectionChange d], remove
                    ' called with d. count is 2, index 0 fails, and index 1 matches and is
                    ' removed, so e remains.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_StringCollectionChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_StringCollectionChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    ' Cleared together with the list just below, which restores
                                    ' the both-Nothing state that the add methods test for.
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MediaCollectionMediaAdded handler, storing the Advise cookie on its
        ''' helper.
        ''' </summary>
        Public Sub add_MediaCollectionMediaAdded(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionMediaAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The connection point found by Init serves every event, so while it is held this
                ' add reuses what an earlier add of any event opened.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The delegate and cookie are both set before the helper is listed, so a scanning
                ' remove never sees a half-filled helper.
                sinkHelper.m_MediaCollectionMediaAddedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_MediaCollectionMediaAddedDelegate equals param0. An
        ''' unmatched delegate changes nothing.
        ''' </summary>
        Public Sub remove_MediaCollectionMediaAdded(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionMediaAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' The size is captured before any change. The loop uses it as its upper bound,
                    ' and the release test uses it as the size before removal.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionMediaAddedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionMediaAddedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Each cookie is passed to Unadvise at most once, because its
                                ' helper leaves the list first and cannot be found again.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a MediaCollectionMediaRemoved handler through a new helper with only that delegate
        ''' field set.
        ''' </summary>
        Public Sub add_MediaCollectionMediaRemoved(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionMediaRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: after all handlers were removed, this add finds Nothing, runs Init, and
                ' gets a fresh empty list to add into.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Setting the field after Advise and before listing follows the same steps as
                ' every other add, so all listed helpers have the same shape.
                sinkHelper.m_MediaCollectionMediaRemovedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one MediaCollectionMediaRemoved helper. The connection point stays open while
        ''' any helper remains.
        ''' </summary>
        Public Sub remove_MediaCollectionMediaRemoved(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionMediaRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' If the list holds only helpers for other events, the scan visits each one
                    ' once and ends without changes.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionMediaRemovedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionMediaRemovedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Called only with a connection point that Init set and that
                                    ' has not been released yet, since this branch clears the
                                    ' field right afterwards.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one OpenStateChange handler. Advise runs before the helper is listed, so a
        ''' failure leaves no trace.
        ''' </summary>
        Public Sub add_OpenStateChange(ByVal param0 As WMPLib._WMPOCXEvents_OpenStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' While at least one helper is listed, the field stays set and this branch is
                ' skipped.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: an OpenStateChange handler added here and a PlayStateChange handler
                ' added later share the connection point but have separate helpers and cookies.
                sinkHelper.m_OpenStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_OpenStateChangeDelegate equals param0. A delegate
        ''' added twice needs two calls.
        ''' </summary>
        Public Sub remove_OpenStateChange(ByVal param0 As WMPLib._WMPOCXEvents_OpenStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [OpenStateChange d, OpenStateChange d], count 2. The first
                    ' call removes index 0 and keeps the link. A second call sees count 1, removes
                    ' index 0 and releases.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_OpenStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_OpenStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' Inside this branch the RemoveAt above has emptied the list,
                                    ' so setting it to Nothing discards an empty list.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PlayStateChange handler, advised on its own cookie under the instance lock.
        ''' </summary>
        Public Sub add_PlayStateChange(ByVal param0 As WMPLib._WMPOCXEvents_PlayStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' No add method releases the connection point. Only a remove that empties the list
                ' does that.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The same delegate may also be subscribed to other events through their own add
                ' methods, and each of those gets its own helper.
                sinkHelper.m_PlayStateChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one PlayStateChange helper, and releases the connection point if the list held
        ''' only that helper.
        ''' </summary>
        Public Sub remove_PlayStateChange(ByVal param0 As WMPLib._WMPOCXEvents_PlayStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [Buffering a, PlayStateChange b, PlayStateChange c], remove
                    ' called with c. Indexes 0 and 1 fail, and index 2 is removed. Count 3 keeps
                    ' the link.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlayStateChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlayStateChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Unadvise and RemoveAt act on the same helper that the scan
                                ' found. No other helper is touched in this call.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one AudioLanguageChange handler, running Init first when m_ConnectionPoint is
        ''' Nothing.
        ''' </summary>
        Public Sub add_AudioLanguageChange(ByVal param0 As WMPLib._WMPOCXEvents_AudioLanguageChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init needs no check of its own, because every caller runs it under the lock
                ' right after seeing Nothing here.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Only remove_AudioLanguageChange, called with an equal delegate, can detach this
                ' helper after this line.
                sinkHelper.m_AudioLanguageChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_AudioLanguageChangeDelegate equals param0. Helpers for
        ''' other events are skipped.
        ''' </summary>
        Public Sub remove_AudioLanguageChange(ByVal param0 As WMPLib._WMPOCXEvents_AudioLanguageChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' If count is 0, the guard below skips the loop, and the connection point,
                    ' though held, is left as it is.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_AudioLanguageChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_AudioLanguageChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Done only when the removal left the list empty. Otherwise
                                    ' other helpers still rely on the connection point.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a StatusChange handler. Each call creates and advises a separate helper.
        ''' </summary>
        Public Sub add_StatusChange(ByVal param0 As WMPLib._WMPOCXEvents_StatusChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: on a provider whose first add threw inside Init, this field is still
                ' Nothing, and the StatusChange add repeats the lookup.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Nothing in the add path checks whether an equal StatusChange delegate is already
                ' listed.
                sinkHelper.m_StatusChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one StatusChange helper. With nothing subscribed, the list is Nothing and the
        ''' call does nothing.
        ''' </summary>
        Public Sub remove_StatusChange(ByVal param0 As WMPLib._WMPOCXEvents_StatusChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [StatusChange d], remove called with e, which does not equal
                    ' d. count is 1, index 0 fails, and index 1 ends the loop. The helper and the
                    ' connection point are untouched.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_StatusChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_StatusChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Only the wrapper reference to the connection point is
                                    ' released. The container is not affected.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one ScriptCommand handler. The helper is listed only after its cookie is set.
        ''' </summary>
        Public Sub add_ScriptCommand(ByVal param0 As WMPLib._WMPOCXEvents_ScriptCommandEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init runs here only on the first add after construction, or the first add after
                ' the last helper was removed.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: adding d for ScriptCommand and d for Click creates two helpers.
                ' remove_ScriptCommand(d) detaches only the ScriptCommand one, because the Click
                ' helper's ScriptCommand field is Nothing.
                sinkHelper.m_ScriptCommandDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_ScriptCommandDelegate equals param0. Count 1 before
        ''' removal triggers the release of the connection point.
        ''' </summary>
        Public Sub remove_ScriptCommand(ByVal param0 As WMPLib._WMPOCXEvents_ScriptCommandEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' count bounds the index. With count 2, at most indexes 0 and 1 are tested.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_ScriptCommandDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_ScriptCommandDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    ' Later removes see Nothing and stop at once, and the next add
                                    ' rebuilds both fields through Init.
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a NewStream handler through a new helper with its own cookie.
        ''' </summary>
        Public Sub add_NewStream(ByVal param0 As WMPLib._WMPOCXEvents_NewStreamEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Both Init's lookup and the Advise below run while the lock is held.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Once this field is set, the helper serves NewStream only. No method later
                ' changes which event a listed helper belongs to.
                sinkHelper.m_NewStreamDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one NewStream helper. Only the first match is taken.
        ''' </summary>
        Public Sub remove_NewStream(ByVal param0 As WMPLib._WMPOCXEvents_NewStreamEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [NewStream d, NewStream e, NewStream d], remove called with d.
                    ' Only index 0 is removed, and [NewStream e, NewStream d] stay advised.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_NewStreamDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_NewStreamDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' After this call the provider holds no reference to the removed
                                ' helper, whether or not Unadvise succeeds.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one Disconnect handler. A failed Advise leaves the list as it was.
        ''' </summary>
        Public Sub add_Disconnect(ByVal param0 As WMPLib._WMPOCXEvents_DisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: a provider with an Error helper listed has this field set, so this
                ' Disconnect add skips Init and advises on the same connection point.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The helper is tied to the Disconnect event only through this field.
                sinkHelper.m_DisconnectDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_DisconnectDelegate equals param0. Other events'
        ''' helpers carry Nothing in this field.
        ''' </summary>
        Public Sub remove_Disconnect(ByVal param0 As WMPLib._WMPOCXEvents_DisconnectEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Since the add methods append, the indexes scanned here follow subscription
                    ' order across all events.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DisconnectDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DisconnectDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Reached with count 1, which means the removed Disconnect
                                    ' helper was the only listed helper of any event.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a Buffering handler, running Init first if no connection point is held.
        ''' </summary>
        Public Sub add_Buffering(ByVal param0 As WMPLib._WMPOCXEvents_BufferingEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' When an earlier Init threw, m_aEventSinkHelpers is also Nothing, so the list add
                ' below can only run after Init succeeds here.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: two Buffering adds with delegates d and e give two helpers, and the
                ' connection point then has two advised sinks for Buffering.
                sinkHelper.m_BufferingDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one Buffering helper. While other helpers remain, the connection point stays
        ''' open.
        ''' </summary>
        Public Sub remove_Buffering(ByVal param0 As WMPLib._WMPOCXEvents_BufferingEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [Buffering d], remove called with d. count is 1 and index 0
                    ' matches, so after Unadvise both fields return to Nothing.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_BufferingDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_BufferingDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' The field is cleared just after this, so the released
                                    ' wrapper cannot be reached again through this provider.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one Error handler through a separately advised helper.
        ''' </summary>
        Public Sub add_Error(ByVal param0 As WMPLib._WMPOCXEvents_ErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The field is read only under the lock, so this test never overlaps Init's
                ' assignment.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' From this line on, only remove_Error can detach the helper. Removes for other
                ' events skip it.
                sinkHelper.m_ErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_ErrorDelegate equals param0, releasing the connection
        ''' point if that emptied the list.
        ''' </summary>
        Public Sub remove_Error(ByVal param0 As WMPLib._WMPOCXEvents_ErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [Warning w, Error d], remove called with d. Index 0 has
                    ' Nothing in its Error field and index 1 matches. Count 2 keeps the link open
                    ' for the Warning helper.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_ErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_ErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' Detaches only the sink advised under this cookie. Helpers for
                                ' Warning and other events stay advised.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a Warning handler under the instance lock, advising before listing.
        ''' </summary>
        Public Sub add_Warning(ByVal param0 As WMPLib._WMPOCXEvents_WarningEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: the first call of add_Warning on a new provider runs Init here, and a
                ' second call skips it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' After this add the list has one more item, so one more remove is needed before a
                ' remove can empty the list.
                sinkHelper.m_WarningDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one Warning helper. An unknown delegate leaves everything unchanged.
        ''' </summary>
        Public Sub remove_Warning(ByVal param0 As WMPLib._WMPOCXEvents_WarningEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [Warning d, Warning d, Warning d], count 3. Three remove calls
                    ' with d are needed, and only the third sees count 1 and releases.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_WarningDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_WarningDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Runs after Unadvise has returned normally. If Unadvise
                                    ' threw, the release is skipped for this call.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one EndOfStream handler with its own helper and cookie.
        ''' </summary>
        Public Sub add_EndOfStream(ByVal param0 As WMPLib._WMPOCXEvents_EndOfStreamEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' A remove of any event that emptied the list set this field to Nothing. The next
                ' EndOfStream add then runs Init, even if EndOfStream was never subscribed before.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: d added here and d added for PositionChange are stored in different
                ' helpers, with one field set on each.
                sinkHelper.m_EndOfStreamDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_EndOfStreamDelegate equals param0. A repeated
        ''' subscription needs a repeated call.
        ''' </summary>
        Public Sub remove_EndOfStream(ByVal param0 As WMPLib._WMPOCXEvents_EndOfStreamEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [EndOfStream d], count 1. Index 0 matches, the list empties,
                    ' and the release branch runs.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            ' For helpers of every other event this field is Nothing, so the test
                            ' fails without calling Equals.
                            If ((Not sinkHelper.m_EndOfStreamDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_EndOfStreamDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PositionChange handler. Init opens the connection point first when it is Nothing.
        ''' </summary>
        Public Sub add_PositionChange(ByVal param0 As WMPLib._WMPOCXEvents_PositionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Once Init has set the field, later adds cannot reach Init again until a remove
                ' clears it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' The helper holds both its cookie and its PositionChange delegate. Nothing else
                ' in the provider records them.
                sinkHelper.m_PositionChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one PositionChange helper. When it was the last helper of any event, both fields
        ''' are reset.
        ''' </summary>
        Public Sub remove_PositionChange(ByVal param0 As WMPLib._WMPOCXEvents_PositionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MarkerHit m, PositionChange p, DurationUnitChange u], remove
                    ' called with p. Index 1 matches, and the remaining [MarkerHit m,
                    ' DurationUnitChange u] keep the link.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PositionChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PositionChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' After this, both fields are Nothing, and every further
                                    ' remove stops at the outer test until an add runs Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MarkerHit handler. Only m_MarkerHitDelegate is set on the new helper.
        ''' </summary>
        Public Sub add_MarkerHit(ByVal param0 As WMPLib._WMPOCXEvents_MarkerHitEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: with [PositionChange p] listed, this MarkerHit add reuses that
                ' connection point and appends a second helper.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: after this line the helper has cookie c and delegate d, and
                ' remove_MarkerHit(d) will later call Unadvise with c.
                sinkHelper.m_MarkerHitDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_MarkerHitDelegate equals param0. Calling it with
        ''' nothing subscribed does nothing.
        ''' </summary>
        Public Sub remove_MarkerHit(ByVal param0 As WMPLib._WMPOCXEvents_MarkerHitEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: count 2, with both helpers belonging to other events. Indexes 0 and
                    ' 1 fail the test, and the call returns with both still listed.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MarkerHitDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MarkerHitDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Released only when this MarkerHit helper was the last item
                                    ' in the list.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a DurationUnitChange handler. If Advise throws, no helper is kept.
        ''' </summary>
        Public Sub add_DurationUnitChange(ByVal param0 As WMPLib._WMPOCXEvents_DurationUnitChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' When Init has succeeded, the list is set along with this field, so the list add
                ' below has a target.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: the same handler added to DurationUnitChange twice leaves two cookies,
                ' and each remove_DurationUnitChange call unadvises one of them.
                sinkHelper.m_DurationUnitChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one DurationUnitChange helper. Only the first match is removed.
        ''' </summary>
        Public Sub remove_DurationUnitChange(ByVal param0 As WMPLib._WMPOCXEvents_DurationUnitChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [DurationUnitChange d, Click e], remove called with d. count
                    ' is 2 and index 0 matches, so the Click helper keeps the link.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_DurationUnitChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_DurationUnitChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' The helper leaves the provider here. Even if Unadvise throws, no
                                ' later call will find it.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one CdromMediaChange handler through a new, separately advised helper.
        ''' </summary>
        Public Sub add_CdromMediaChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromMediaChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Init runs here when no connection point is held. Otherwise the held connection
                ' point serves this add as well.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: a CdromMediaChange helper and a CdromRipStateChange helper listed
                ' together are told apart only by which field is set.
                sinkHelper.m_CdromMediaChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_CdromMediaChangeDelegate equals param0. The null test
        ''' passes over other events' helpers.
        ''' </summary>
        Public Sub remove_CdromMediaChange(ByVal param0 As WMPLib._WMPOCXEvents_CdromMediaChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: an empty list that is not Nothing gives count 0. The guard skips
                    ' the loop, and the call returns with the connection point still held.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CdromMediaChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CdromMediaChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' The only step in this method that gives back the connection
                                    ' point.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PlaylistChange handler, storing the cookie before listing the helper.
        ''' </summary>
        Public Sub add_PlaylistChange(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' When no handler of any event is subscribed, this add reopens the link through
                ' Init.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: d added for PlaylistChange is removed only by remove_PlaylistChange
                ' with a delegate equal to d.
                sinkHelper.m_PlaylistChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one PlaylistChange helper, and releases the connection point when the list held
        ''' only that one.
        ''' </summary>
        Public Sub remove_PlaylistChange(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [PlaylistChange d, PlaylistChange e], remove called with e.
                    ' Index 0 fails and index 1 matches. Count 2 keeps the d helper advised.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlaylistChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlaylistChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Follows a successful Unadvise of the last helper, so none of
                                    ' this provider's helpers are still advised on the connection
                                    ' point being released.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one CurrentPlaylistChange handler, running Init first if needed.
        ''' </summary>
        Public Sub add_CurrentPlaylistChange(ByVal param0 As WMPLib._WMPOCXEvents_CurrentPlaylistChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: two threads add CurrentPlaylistChange handlers on a new provider. The
                ' first runs Init under the lock, and the second then sees the field set and skips
                ' it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' This stored delegate is the value that remove_CurrentPlaylistChange compares
                ' with Equals.
                sinkHelper.m_CurrentPlaylistChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_CurrentPlaylistChangeDelegate equals param0. An
        ''' unmatched delegate changes nothing.
        ''' </summary>
        Public Sub remove_CurrentPlaylistChange(ByVal param0 As WMPLib._WMPOCXEvents_CurrentPlaylistChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [CurrentPlaylistChange d], remove called with d twice. The
                    ' first call removes and releases, and the second returns at the Nothing test.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CurrentPlaylistChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CurrentPlaylistChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Only the count-1 branch releases. Any larger count leaves
                                    ' the wrapper alone.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CurrentPlaylistItemAvailable handler. Each call advises its own helper.
        ''' </summary>
        Public Sub add_CurrentPlaylistItemAvailable(ByVal param0 As WMPLib._WMPOCXEvents_CurrentPlaylistItemAvailableEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' This event needs no setup of its own beyond what Init does once for all events.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: after three adds the list has three helpers, each with the cookie its
                ' own Advise call returned.
                sinkHelper.m_CurrentPlaylistItemAvailableDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one CurrentPlaylistItemAvailable helper. The connection point stays open while
        ''' other helpers remain.
        ''' </summary>
        Public Sub remove_CurrentPlaylistItemAvailable(ByVal param0 As WMPLib._WMPOCXEvents_CurrentPlaylistItemAvailableEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [CurrentPlaylistItemAvailable d, MediaChange m], remove called
                    ' with d. count is 2 and index 0 matches, so the MediaChange helper keeps the
                    ' link.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CurrentPlaylistItemAvailableDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CurrentPlaylistItemAvailableDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' After this, the provider holds no connection point until an
                                    ' add calls Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MediaChange handler under the instance lock.
        ''' </summary>
        Public Sub add_MediaChange(ByVal param0 As WMPLib._WMPOCXEvents_MediaChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The first add after construction takes this branch, and so does the first add
                ' after a remove has emptied the list.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' remove_MediaChange later compares this stored delegate with its argument using
                ' Delegate.Equals.
                sinkHelper.m_MediaChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_MediaChangeDelegate equals param0. Delegate.Equals
        ''' matches an equal target and method.
        ''' </summary>
        Public Sub remove_MediaChange(ByVal param0 As WMPLib._WMPOCXEvents_MediaChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaChange d, MediaChange d], remove called with d. count is
                    ' 2, index 0 is removed, and the second helper stays.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Example: count 1 and a match. The list is empty, Unadvise
                                    ' has run, and the wrapper is released here.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a CurrentMediaItemAvailable handler. A failed Advise records nothing.
        ''' </summary>
        Public Sub add_CurrentMediaItemAvailable(ByVal param0 As WMPLib._WMPOCXEvents_CurrentMediaItemAvailableEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: a provider that held a connection point and then lost it through a
                ' final remove runs Init again here.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Only this field marks the helper as a CurrentMediaItemAvailable subscription.
                sinkHelper.m_CurrentMediaItemAvailableDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one CurrentMediaItemAvailable helper. Count 1 before removal means the list is
        ''' now empty and is released.
        ''' </summary>
        Public Sub remove_CurrentMediaItemAvailable(ByVal param0 As WMPLib._WMPOCXEvents_CurrentMediaItemAvailableEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [Click c, CurrentMediaItemAvailable d, Click c2], count 3.
                    ' Removing d removes index 1 and leaves the two Click helpers.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CurrentMediaItemAvailableDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CurrentMediaItemAvailableDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                ' The cookie comes from the Advise call that
                                ' add_CurrentMediaItemAvailable made for this helper.
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one CurrentItemChange handler with its own helper and cookie.
        ''' </summary>
        Public Sub add_CurrentItemChange(ByVal param0 As WMPLib._WMPOCXEvents_CurrentItemChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: if every handler was removed and then handlers were added again, Init
                ' has made a new list, and none of the earlier helpers are in it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: remove_CurrentItemChange(d) will find this helper if no earlier-listed
                ' CurrentItemChange helper has a delegate equal to d.
                sinkHelper.m_CurrentItemChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_CurrentItemChangeDelegate equals param0. Only one match
        ''' is taken.
        ''' </summary>
        Public Sub remove_CurrentItemChange(ByVal param0 As WMPLib._WMPOCXEvents_CurrentItemChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [CurrentItemChange d], remove called with Nothing.
                    ' Equals(Nothing) is False, so nothing is removed.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_CurrentItemChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_CurrentItemChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Releasing here makes the next add of any event look the
                                    ' connection point up again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a MediaCollectionChange handler, running Init first when no connection point is
        ''' held.
        ''' </summary>
        Public Sub add_MediaCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: a provider that was just constructed has this field Nothing, so its
                ' first MediaCollectionChange add performs the lookup.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: adding d here and d for MediaCollectionMediaAdded gives two helpers,
                ' and each remove method finds only its own.
                sinkHelper.m_MediaCollectionChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one MediaCollectionChange helper. With nothing subscribed, the call returns at
        ''' the Nothing test.
        ''' </summary>
        Public Sub remove_MediaCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaCollectionChange d, MediaCollectionChange e], remove
                    ' called with d. Index 0 matches at once, count is 2, and e stays advised.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Happens after the last helper's Unadvise, when no helper is
                                    ' left in the list.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MediaCollectionAttributeStringAdded handler through a new helper.
        ''' </summary>
        Public Sub add_MediaCollectionAttributeStringAdded(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: an empty list left by a failed first Advise still has a connection
                ' point, so this test is false and that connection point is reused.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' This method does not assign the helper's other delegate fields.
                sinkHelper.m_MediaCollectionAttributeStringAddedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_MediaCollectionAttributeStringAddedDelegate equals
        ''' param0. Helpers for other events are skipped.
        ''' </summary>
        Public Sub remove_MediaCollectionAttributeStringAdded(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaCollectionAttributeStringAdded d], remove called with d.
                    ' count is 1 and index 0 matches, so both fields are cleared.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionAttributeStringAddedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionAttributeStringAddedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Runs only for count 1, since count is at least 1 inside the
                                    ' loop.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a MediaCollectionAttributeStringRemoved handler, advising before the helper is
        ''' listed.
        ''' </summary>
        Public Sub add_MediaCollectionAttributeStringRemoved(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' This branch relies on the lock taken above. Init does not take the lock itself.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: this helper and a MediaCollectionAttributeStringAdded helper can hold
                ' the same delegate, and removing one does not affect the other.
                sinkHelper.m_MediaCollectionAttributeStringRemovedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one MediaCollectionAttributeStringRemoved helper, and releases the connection
        ''' point if it was the last.
        ''' </summary>
        Public Sub remove_MediaCollectionAttributeStringRemoved(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaCollectionAttributeStringAdded a,
                    ' MediaCollectionAttributeStringRemoved r], remove called with r. Index 0
                    ' fails and index 1 matches. Count 2 keeps the link open for a.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionAttributeStringRemovedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionAttributeStringRemovedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Only the remove that takes out the last listed helper
                                    ' reaches this release.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MediaCollectionAttributeStringChanged handler with a separately advised
        ''' helper.
        ''' </summary>
        Public Sub add_MediaCollectionAttributeStringChanged(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringChangedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: while any helper is listed, the field is set and this add goes straight
                ' to creating its helper.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' An add of an equal delegate is stored as a separate helper, not merged with the
                ' earlier one.
                sinkHelper.m_MediaCollectionAttributeStringChangedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_MediaCollectionAttributeStringChangedDelegate equals
        ''' param0. A repeated add needs a repeated remove.
        ''' </summary>
        Public Sub remove_MediaCollectionAttributeStringChanged(ByVal param0 As WMPLib._WMPOCXEvents_MediaCollectionAttributeStringChangedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaCollectionAttributeStringChanged d] three times. Each
                    ' call removes index 0, and the third call reads count 1 and releases.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaCollectionAttributeStringChangedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaCollectionAttributeStringChangedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' The release uses the field's current value, which is the
                                    ' connection point that every listed helper was advised on.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PlaylistCollectionChange handler. Init runs first when m_ConnectionPoint is
        ''' Nothing.
        ''' </summary>
        Public Sub add_PlaylistCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: after a release, the list and the connection point are both Nothing,
                ' and this branch rebuilds both before the Advise below.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: if this helper carries cookie c, remove_PlaylistCollectionChange will
                ' pass c to Unadvise.
                sinkHelper.m_PlaylistCollectionChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one PlaylistCollectionChange helper. Other live helpers keep the link open.
        ''' </summary>
        Public Sub remove_PlaylistCollectionChange(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [PlaylistCollectionChange d], remove called with e, which does
                    ' not equal d. There is no match, so the helper and the link stay.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlaylistCollectionChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlaylistCollectionChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Released only after the final helper of any event has been
                                    ' unadvised.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one PlaylistCollectionPlaylistAdded handler, storing its cookie on the
        ''' helper.
        ''' </summary>
        Public Sub add_PlaylistCollectionPlaylistAdded(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: on the first add for any event, Init runs here before the first Advise.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: remove_PlaylistCollectionPlaylistAdded with an equal delegate removes
                ' the earliest-listed helper of that kind.
                sinkHelper.m_PlaylistCollectionPlaylistAddedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the first helper whose m_PlaylistCollectionPlaylistAddedDelegate equals param0.
        ''' An unknown delegate changes nothing.
        ''' </summary>
        Public Sub remove_PlaylistCollectionPlaylistAdded(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistAddedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [PlaylistCollectionPlaylistAdded d,
                    ' PlaylistCollectionPlaylistRemoved d], remove called with d. Index 0 matches,
                    ' and the other helper, which holds d in a different field, stays.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlaylistCollectionPlaylistAddedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlaylistCollectionPlaylistAddedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Example: count 1 and a match. This release runs, and the
                                    ' provider returns to its state right after construction.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a PlaylistCollectionPlaylistRemoved handler. If Advise throws, the list is
        ''' unchanged.
        ''' </summary>
        Public Sub add_PlaylistCollectionPlaylistRemoved(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' The connection point is shared, so this event needs no lookup of its own.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' From here, the helper counts toward the list size until
                ' remove_PlaylistCollectionPlaylistRemoved takes it out.
                sinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches one PlaylistCollectionPlaylistRemoved helper. When it was the only helper, both
        ''' fields return to Nothing.
        ''' </summary>
        Public Sub remove_PlaylistCollectionPlaylistRemoved(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistRemovedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: count 2, with this event's helper at index 1. Index 0 fails the
                    ' test, index 1 is removed, and one helper remains.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlaylistCollectionPlaylistRemovedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' The release is skipped for counts above 1, because the
                                    ' helper that remains still needs the connection point.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one PlaylistCollectionPlaylistSetAsDeleted handler through a new helper with
        ''' its own cookie.
        ''' </summary>
        Public Sub add_PlaylistCollectionPlaylistSetAsDeleted(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: a new provider takes this branch, and one with any listed helper skips
                ' it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: two adds with d create two helpers with equal delegates and different
                ' cookies.
                sinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises the first helper whose m_PlaylistCollectionPlaylistSetAsDeletedDelegate equals
        ''' param0. Only one match per call.
        ''' </summary>
        Public Sub remove_PlaylistCollectionPlaylistSetAsDeleted(ByVal param0 As WMPLib._WMPOCXEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [PlaylistCollectionPlaylistSetAsDeleted d] twice, remove
                    ' called with d. Index 0 is removed, count is 2, and the second helper stays.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_PlaylistCollectionPlaylistSetAsDeletedDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Example: if only one helper was listed, this releases the
                                    ' link, and the next add calls Init.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds a ModeChange handler under the instance lock shared by all events.
        ''' </summary>
        Public Sub add_ModeChange(ByVal param0 As WMPLib._WMPOCXEvents_ModeChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' If Init throws, the Finally below still exits the monitor, and this add leaves
                ' the provider as it found it.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: a d added here is untouched by remove_MediaError(d), which tests a
                ' different field.
                sinkHelper.m_ModeChangeDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Removes one ModeChange helper, and releases the connection point if the list held only
        ''' that helper.
        ''' </summary>
        Public Sub remove_ModeChange(ByVal param0 As WMPLib._WMPOCXEvents_ModeChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [ModeChange d, MediaError e], remove called with d. Index 0
                    ' matches, and count 2 keeps the link open for the MediaError helper.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_ModeChangeDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_ModeChangeDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Reached only with count 1, when no helper remains for any
                                    ' event.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Subscribes one MediaError handler. Init opens the connection point first if needed.
        ''' </summary>
        Public Sub add_MediaError(ByVal param0 As WMPLib._WMPOCXEvents_MediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: after remove_ModeChange released the link, this add finds Nothing and
                ' runs Init again.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: this helper's MediaError field holds d, and its other delegate fields
                ' are left as the helper was created.
                sinkHelper.m_MediaErrorDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Detaches the first helper whose m_MediaErrorDelegate equals param0. Helpers for other
        ''' events carry Nothing here and are skipped.
        ''' </summary>
        Public Sub remove_MediaError(ByVal param0 As WMPLib._WMPOCXEvents_MediaErrorEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [MediaError d], remove called with d. count is 1 and index 0
                    ' matches, so Unadvise runs and both fields are cleared.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_MediaErrorDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_MediaErrorDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Released after the final Unadvise, so no listed helper still
                                    ' depends on this connection point.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Adds an OpenPlaylistSwitch handler, advised separately, with its cookie stored before
        ''' listing.
        ''' </summary>
        Public Sub add_OpenPlaylistSwitch(ByVal param0 As WMPLib._WMPOCXEvents_OpenPlaylistSwitchEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                ' Example: a new provider's first OpenPlaylistSwitch add runs Init, and the list
                ' then holds only this helper.
                If (Me.m_ConnectionPoint Is Nothing) Then
                    Init()
                End If
                Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = New WMPLib._WMPOCXEvents_SinkHelper()
                Dim cookie As Integer = 0
                Me.m_ConnectionPoint.Advise(sinkHelper,cookie)
                sinkHelper.m_dwCookie = cookie
                ' Example: remove_OpenPlaylistSwitch(d) later matches this helper by comparing d
                ' with this field.
                sinkHelper.m_OpenPlaylistSwitchDelegate = param0
                Me.m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Unadvises one OpenPlaylistSwitch helper. Calling it with nothing subscribed does
        ''' nothing, and removing the last helper of any event releases the connection point.
        ''' </summary>
        Public Sub remove_OpenPlaylistSwitch(ByVal param0 As WMPLib._WMPOCXEvents_OpenPlaylistSwitchEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try
                If (Not Me.m_aEventSinkHelpers Is Nothing) Then
                    ' Example: list [OpenPlaylistSwitch d, OpenPlaylistSwitch e], remove called
                    ' with e. Index 0 fails and index 1 is removed, so d stays advised.
                    Dim count As Integer = Me.m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If (0 < count) Then
                        Do
                            Dim sinkHelper As WMPLib._WMPOCXEvents_SinkHelper = CType(Me.m_aEventSinkHelpers(index),WMPLib._WMPOCXEvents_SinkHelper)
                            If ((Not sinkHelper.m_OpenPlaylistSwitchDelegate Is Nothing) _
                                        AndAlso sinkHelper.m_OpenPlaylistSwitchDelegate.Equals(param0)) Then
                                Me.m_aEventSinkHelpers.RemoveAt(index)
                                Me.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If (count <= 1) Then
                                    ' Runs only when count was 1, after that helper's Unadvise has
                                    ' returned.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.m_ConnectionPoint)
                                    Me.m_ConnectionPoint = Nothing
                                    Me.m_aEventSinkHelpers = Nothing
                                End If
                                Exit Do
                            End If
                            index = (index + 1)
                        Loop While (index < count)
                    End If
                End If
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub

        ''' <summary>
        ''' Calls Finalize on this instance directly, then tells the garbage collector not to run
        ''' the finalizer for it later. This method itself does not touch the helper list, the
        ''' connection point or the lock.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Finalize()
            GC.SuppressFinalize(Me)
        End Sub
    End Class
End Namespace
