' Forwards a parameterless OnUpdate callback from a COM connection point to .NET handlers. Each
' added handler gets its own sink helper, advised under a cookie that the helper keeps. The
' connection point is fetched from the container on the first add and released when the last
' handler is removed. Both handler paths lock the provider instance, so adds and removes do not
' interleave.
Option Strict Off
Option Explicit On

Imports System

Namespace Microsoft.Office.Core

    ''' <summary>
    ''' One instance per registered handler; COM calls OnUpdate on it, and the call reaches .NET
    ''' only if a delegate has been set.
    ''' </summary>
    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
    Friend NotInheritable Class _CommandBarsEvents_SinkHelper
        Implements _CommandBarsEvents

        ''' <summary>
        ''' Set from Advise; RemoveHandler passes it to Unadvise to stop callbacks to this helper.
        ''' </summary>
        Public m_dwCookie As Integer
        Public m_OnUpdateDelegate As _CommandBarsEvents_OnUpdateEventHandler

        Sub OnUpdate() Implements _CommandBarsEvents.OnUpdate

            If Not (m_OnUpdateDelegate Is Nothing) Then
                m_OnUpdateDelegate.Invoke()
            End If

        End Sub

        Friend Sub New()
            m_dwCookie = 0
            m_OnUpdateDelegate = Nothing
        End Sub

    End Class

    Friend NotInheritable Class _CommandBarsEvents_EventProvider
        Implements _CommandBarsEvents_Event
        Implements IDisposable

        Private m_ConnectionPointContainer As System.Runtime.InteropServices.UCOMIConnectionPointContainer
        Private m_aEventSinkHelpers As ArrayList
        Private m_ConnectionPoint As System.Runtime.InteropServices.UCOMIConnectionPoint

        ''' <summary>
        ''' Looks up the connection point by the interface ID formed from these 16 fixed bytes and
        ''' starts an empty helper list; on a throw m_ConnectionPoint stays Nothing.
        ''' </summary>
        Private Sub Init()
            Dim tmp As System.Runtime.InteropServices.UCOMIConnectionPoint = Nothing
            Dim barrGuid(15) As Byte
            Dim iidLocal As Guid
            barrGuid(0) = 82
            barrGuid(1) = 3
            barrGuid(2) = 12
            barrGuid(3) = 0
            barrGuid(4) = 0
            barrGuid(5) = 0
            barrGuid(6) = 0
            barrGuid(7) = 0
            barrGuid(8) = 192
            barrGuid(9) = 0
            barrGuid(10) = 0
            barrGuid(11) = 0
            barrGuid(12) = 0
            barrGuid(13) = 0
            barrGuid(14) = 0
            barrGuid(15) = 70
            iidLocal = New Guid(barrGuid)
            m_ConnectionPointContainer.FindConnectionPoint(iidLocal, tmp)
            m_ConnectionPoint = tmp
            m_aEventSinkHelpers = New ArrayList
        End Sub 'Init

        Public Custom Event OnUpdate As _CommandBarsEvents_OnUpdateEventHandler Implements _CommandBarsEvents_Event.OnUpdate

            AddHandler(ByVal value As _CommandBarsEvents_OnUpdateEventHandler)
                System.Threading.Monitor.Enter(Me)

                Try

                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim sinkHelper As New _CommandBarsEvents_SinkHelper
                    Dim dwCookie As Integer = 0
                    ' The cookie exists only after Advise returns, so the cookie and delegate are
                    ' filled in afterwards; if Advise throws, the helper is never listed.
                    m_ConnectionPoint.Advise(sinkHelper, dwCookie)
                    sinkHelper.m_dwCookie = dwCookie
                    sinkHelper.m_OnUpdateDelegate = value
                    m_aEventSinkHelpers.Add(sinkHelper)
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End AddHandler

            RemoveHandler(ByVal value As _CommandBarsEvents_OnUpdateEventHandler)

                System.Threading.Monitor.Enter(Me)
                Try
                    Dim cnt As Integer = 0
                    ' Before any add, or after the last remove, the list is Nothing, so cnt stays
                    ' 0 and the loop body never runs.
                    If Not (m_aEventSinkHelpers Is Nothing) Then cnt = m_aEventSinkHelpers.Count
                    Dim index As Integer
                    For index = 0 To cnt - 1
                        Dim sinkHelper As _CommandBarsEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _CommandBarsEvents_SinkHelper)
                        ' Matches the first helper in add order whose delegate equals value; a
                        ' delegate added twice must be removed twice.
                        If Not (sinkHelper.m_OnUpdateDelegate Is Nothing) AndAlso sinkHelper.m_OnUpdateDelegate.Equals(value) Then
                            m_aEventSinkHelpers.RemoveAt(index)
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                            ' Example: three handlers give cnt 3, so one is unadvised and the
                            ' connection stays; with one handler cnt is 1, so the connection point
                            ' is released and the list dropped, and the next add runs Init again.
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
            m_ConnectionPointContainer = CType(param0, System.Runtime.InteropServices.UCOMIConnectionPointContainer)
        End Sub

        ''' <summary>
        ''' Calls Finalize directly, then tells the garbage collector not to finalize this object
        ''' again.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Finalize()
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
