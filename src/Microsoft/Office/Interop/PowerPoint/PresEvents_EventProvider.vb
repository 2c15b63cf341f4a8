' Holds a COM connection-point container but declares no events of its own. Init would look up one
' connection point by a fixed interface ID and create a helper list. The sink helper implements
' the event interface and carries only a cookie.
Option Strict Off
Option Explicit On

Imports System

Namespace Microsoft.Office.Interop.PowerPoint

    ''' <summary>
    ''' Holds no delegates, so it has nothing to forward; its only field is the advise cookie,
    ''' starting at zero.
    ''' </summary>
    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
    Friend NotInheritable Class PresEvents_SinkHelper
        Implements PresEvents

        Public m_dwCookie As Integer

        Friend Sub New()
            m_dwCookie = 0
        End Sub

    End Class

    Friend NotInheritable Class PresEvents_EventProvider
        Implements PresEvents_Event
        Implements IDisposable

        Private m_ConnectionPointContainer As System.Runtime.InteropServices.UCOMIConnectionPointContainer
        Private m_aEventSinkHelpers As ArrayList
        Private m_ConnectionPoint As System.Runtime.InteropServices.UCOMIConnectionPoint

        ''' <summary>
        ''' Looks up the connection point by the interface ID built from these 16 fixed bytes and
        ''' creates an empty helper list.
        ''' </summary>
        Private Sub Init()
            Dim tmp As System.Runtime.InteropServices.UCOMIConnectionPoint = Nothing
            Dim barrGuid(15) As Byte
            Dim iidLocal As Guid
            barrGuid(0) = 99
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

        ''' <summary>
        ''' The cast throws if the object does not implement the connection-point container
        ''' interface; only the container is kept.
        ''' </summary>
        Public Sub New(ByVal param0 As Object)
            MyBase.New()
            m_ConnectionPointContainer = CType(param0, System.Runtime.InteropServices.UCOMIConnectionPointContainer)
        End Sub

        ''' <summary>
        ''' Calls Finalize directly, then tells the garbage collector to skip finalizing this
        ''' object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Finalize()
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
