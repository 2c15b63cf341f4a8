' Bridges COM click callbacks to .NET handlers through a connection point. The provider looks up
' the connection point only when the first handler is added. It then advises one new sink helper
' per handler and keeps the cookie that comes back. COM calls Click on each helper, and the helper
' forwards the call to its one delegate. Removing the last handler releases the connection point,
' so a later add looks it up again.
Option Strict Off
Option Explicit On
Imports System

Namespace Microsoft.Office.Core

    ''' <summary>
    ''' Exposes only the implemented event interface to COM; each instance carries one handler plus
    ''' the cookie from its own Advise call.
    ''' </summary>
    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
    Friend NotInheritable Class _CommandBarButtonEvents_SinkHelper
        Implements _CommandBarButtonEvents

        Public m_dwCookie As Integer
        Public m_ClickDelegate As _CommandBarButtonEvents_ClickEventHandler

        ''' <summary>
        ''' param1 is passed on ByRef, so a value the handler assigns flows back to the COM caller;
        ''' a callback arriving before the delegate is stored does nothing.
        ''' </summary>
        Sub Click(ByVal param0 As CommandBarButton, ByRef param1 As Boolean) Implements _CommandBarButtonEvents.Click

            If Not (m_ClickDelegate Is Nothing) Then
                m_ClickDelegate.Invoke(param0, param1)
            End If

        End Sub

        Friend Sub New()
            m_dwCookie = 0
            m_ClickDelegate = Nothing
        End Sub

    End Class

    Friend NotInheritable Class _CommandBarButtonEvents_EventProvider
        Implements _CommandBarButtonEvents_Event
        Implements IDisposable

        Private m_ConnectionPointContainer As System.Runtime.InteropServices.UCOMIConnectionPointContainer
        Private m_aEventSinkHelpers As ArrayList
        Private m_ConnectionPoint As System.Runtime.InteropServices.UCOMIConnectionPoint

        ''' <summary>
        ''' Runs from AddHandler under the lock, only while m_ConnectionPoint is Nothing; the Guid
        ''' built from these fixed bytes is the interface ID looked up. If the lookup throws,
        ''' m_ConnectionPoint stays Nothing and the next AddHandler tries again.
        ''' </summary>
        Private Sub Init()
            Dim tmp As System.Runtime.InteropServices.UCOMIConnectionPoint = Nothing
            Dim barrGuid(15) As Byte
            Dim iidLocal As Guid
            barrGuid(0) = 81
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

        Public Custom Event Click As _CommandBarButtonEvents_ClickEventHandler Implements _CommandBarButtonEvents_Event.Click

            AddHandler(ByVal value As _CommandBarButtonEvents_ClickEventHandler)
                System.Threading.Monitor.Enter(Me)

                Try

                    If m_ConnectionPoint Is Nothing Then
                        Init()
                    End If

                    Dim sinkHelper As New _CommandBarButtonEvents_SinkHelper
                    Dim dwCookie As Integer = 0
                    ' Advise runs before the helper is stored in the list; if it throws, nothing
                    ' is added and Finally still releases the lock.
                    m_ConnectionPoint.Advise(sinkHelper, dwCookie)
                    sinkHelper.m_dwCookie = dwCookie
                    sinkHelper.m_ClickDelegate = value
                    m_aEventSinkHelpers.Add(sinkHelper)
                Finally
                    System.Threading.Monitor.Exit(Me)
                End Try

            End AddHandler

            RemoveHandler(ByVal value As _CommandBarButtonEvents_ClickEventHandler)

                System.Threading.Monitor.Enter(Me)
                Try
                    Dim cnt As Integer = 0
                    ' The list is Nothing before the first add and after the last remove, so a
                    ' remove at those times finds nothing and changes nothing.
                    If Not (m_aEventSinkHelpers Is Nothing) Then cnt = m_aEventSinkHelpers.Count
                    Dim index As Integer
                    For index = 0 To cnt - 1
                        Dim sinkHelper As _CommandBarButtonEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _CommandBarButtonEvents_SinkHelper)
                        ' Delegate equality compares target and method, so the first equal
                        ' delegate in add order is removed; a delegate added twice has two helpers
                        ' and needs two removes.
                        If Not (sinkHelper.m_ClickDelegate Is Nothing) AndAlso sinkHelper.m_ClickDelegate.Equals(value) Then
                            m_aEventSinkHelpers.RemoveAt(index)
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                            ' cnt is the count before removal. With two handlers it is 2, so the
                            ' connection stays; removing the last handler gives 1, so the
                            ' connection point is released and the list cleared.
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

            RaiseEvent(ByVal param0 As CommandBarButton, ByRef param1 As Boolean)
            End RaiseEvent

        End Event

        Public Sub New(ByVal param0 As Object)
            MyBase.New()
            ' The cast throws if the object does not implement the connection-point container
            ' interface; no connection is made until a handler is added.
            m_ConnectionPointContainer = CType(param0, System.Runtime.InteropServices.UCOMIConnectionPointContainer)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Finalize()
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
