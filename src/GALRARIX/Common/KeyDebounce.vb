' Filters key presses into DebouncedKeyDown events. While enabled, a key already down is ignored
' until KeyUp reports its release, and a new press within DuplicateKeyDelay of that key's last
' raised press is dropped. While disabled, every KeyDown passes straight through.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Windows.Forms
Namespace GALRARIX.Common
Friend Class KeyDebounce

    Private m_oDuplicateKeyDelay As TimeSpan
    Private m_Enabled As Boolean
    Private m_oNeedKeyUp As Dictionary(Of Keys, Boolean)
    Private m_oDuplicateKeyDelays As Dictionary(Of Keys, Stopwatch)

    Public Event DebouncedKeyDown(ByVal sender As Object, ByVal TheKey As Keys)

    Public Property DuplicateKeyDelay As TimeSpan
        Get
            Return m_oDuplicateKeyDelay
        End Get
        Set(value As TimeSpan)
            m_oDuplicateKeyDelay = value
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return m_Enabled
        End Get
        Set(value As Boolean)
            m_Enabled = value
        End Set
    End Property

    Public Sub KeyDown(ByVal TheKey As Keys)
        If Not m_Enabled Then
            RaiseDebouncedKeyDown(TheKey)
            Return
        End If
        If (m_oNeedKeyUp.ContainsKey(TheKey)) Then Return
        ' Marked before the delay check, so even a dropped press must be released before the key
        ' counts again.
        m_oNeedKeyUp(TheKey) = True
        If (m_oDuplicateKeyDelays.ContainsKey(TheKey)) Then
            Dim oDuplicateKeyDelay As Stopwatch = m_oDuplicateKeyDelays(TheKey)
            If (oDuplicateKeyDelay.Elapsed < m_oDuplicateKeyDelay) Then Return
        End If
        ' The timer restarts only on a raised press: with a 200 ms delay, presses at 0, 150 and
        ' 250 ms raise at 0 and 250.
        m_oDuplicateKeyDelays(TheKey) = Stopwatch.StartNew()
        RaiseDebouncedKeyDown(TheKey)
    End Sub

    Public Sub KeyUp(ByVal TheKey As Keys)
        m_oNeedKeyUp.Remove(TheKey)
    End Sub

    Private Sub RaiseDebouncedKeyDown(ByVal TheKey As Keys)
        RaiseEvent DebouncedKeyDown(Me, TheKey)
    End Sub

End Class
End Namespace
