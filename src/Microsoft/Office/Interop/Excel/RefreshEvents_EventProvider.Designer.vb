Namespace Microsoft.Office.Interop.Excel
Friend NotInheritable Class RefreshEvents_EventProvider
    Implements RefreshEvents_Event, IDisposable

    Private m_ConnectionPointContainer As System.Runtime.InteropServices.UCOMIConnectionPointContainer
    Private m_aEventSinkHelpers As System.Collections.ArrayList
    Private m_ConnectionPoint As System.Runtime.InteropServices.UCOMIConnectionPoint

    Private Sub Init()
        Dim tmp As System.Runtime.InteropServices.UCOMIConnectionPoint = Nothing
        Dim IID_IConnectionPoint As System.Guid = New Guid(New Byte() {&H1B, &H44, &H2, 0, 0, 0, 0, 0, &HC0, 0, 0, 0, 0, 0, 0, &H46})

        m_ConnectionPointContainer.FindConnectionPoint(IID_IConnectionPoint, tmp)
        m_ConnectionPoint = tmp

        m_aEventSinkHelpers = New System.Collections.ArrayList()
    End Sub

    Public Custom Event BeforeRefresh As RefreshEvents_BeforeRefreshEventHandler Implements RefreshEvents_Event.BeforeRefresh
        AddHandler(ByVal handler As RefreshEvents_BeforeRefreshEventHandler)
            System.Threading.Monitor.Enter(Me)

            Try
                If m_ConnectionPoint Is Nothing Then
                    Init()
                End If

                Dim sinkHelper As RefreshEvents_SinkHelper = New RefreshEvents_SinkHelper()
                Dim sinkHelperCookie As Integer
                m_ConnectionPoint.Advise(sinkHelper, sinkHelperCookie)

                sinkHelper.m_dwCookie = sinkHelperCookie
                sinkHelper.m_BeforeRefreshDelegate = handler
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End AddHandler

        RemoveHandler(ByVal handler As RefreshEvents_BeforeRefreshEventHandler)
            System.Threading.Monitor.Enter(Me)

            Try
                If m_aEventSinkHelpers Is Nothing Then Return

                Dim length As Integer = m_aEventSinkHelpers.Count
                Dim index As Integer

                For index = 0 To length - 1

                    Dim item As RefreshEvents_SinkHelper = CType(m_aEventSinkHelpers(index), RefreshEvents_SinkHelper)

                    If Not (item.m_BeforeRefreshDelegate Is Nothing) Then

                        If item.m_BeforeRefreshDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(index)

                            m_ConnectionPoint.Unadvise(item.m_dwCookie)

                            If length > 1 Then
                            Else

                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If

                            Exit For
                        End If
                    End If
                Next index
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End RemoveHandler

        RaiseEvent(ByRef Cancel As Boolean)
        End RaiseEvent
    End Event

    Public Custom Event AfterRefresh As RefreshEvents_AfterRefreshEventHandler Implements RefreshEvents_Event.AfterRefresh
        AddHandler(ByVal handler As RefreshEvents_AfterRefreshEventHandler)
            System.Threading.Monitor.Enter(Me)

            Try
                If m_ConnectionPoint Is Nothing Then
                    Init()
                End If

                Dim sinkHelper As RefreshEvents_SinkHelper = New RefreshEvents_SinkHelper()
                Dim sinkHelperCookie As Integer
                m_ConnectionPoint.Advise(sinkHelper, sinkHelperCookie)

                sinkHelper.m_dwCookie = sinkHelperCookie
                sinkHelper.m_AfterRefreshDelegate = handler
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End AddHandler

        RemoveHandler(ByVal handler As RefreshEvents_AfterRefreshEventHandler)
            System.Threading.Monitor.Enter(Me)

            Try
                If m_aEventSinkHelpers Is Nothing Then Return

                Dim length As Integer = m_aEventSinkHelpers.Count
                Dim index As Integer

                For index = 0 To length - 1

                    Dim item As RefreshEvents_SinkHelper = CType(m_aEventSinkHelpers(index), RefreshEvents_SinkHelper)

                    If Not (item.m_AfterRefreshDelegate Is Nothing) Then

                        If item.m_AfterRefreshDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(index)

                            m_ConnectionPoint.Unadvise(item.m_dwCookie)

                            If length > 1 Then
                            Else

                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If

                            Exit For
                        End If
                    End If
                Next index
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End RemoveHandler

        RaiseEvent(ByVal Success As Boolean)
        End RaiseEvent
    End Event

    Public Sub New(ByVal container As Object)
        MyBase.New()

        m_ConnectionPointContainer = CType(container, System.Runtime.InteropServices.UCOMIConnectionPointContainer)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub
End Class
End Namespace
