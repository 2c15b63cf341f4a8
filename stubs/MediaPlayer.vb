' Stand-in for the Windows Media Player control (a host program that cannot be had here): the
' AxWMPLib.AxWindowsMediaPlayer that GALRARIX/Common/MediaPlayer.vb hosts, and the WMPLib types it
' reads. A plain control that keeps what is set (URL, settings, modes, position) and raises
' PlayStateChange on play, pause and stop; it decodes no media, so no media item or error appears.
Option Strict On
Option Explicit On

Namespace WMPLib

    ''' <summary>In this order wmppsMediaEnded is 8, the number MediaPlayer.vb tests for.</summary>
    Friend Enum WMPPlayState
        wmppsUndefined
        wmppsStopped
        wmppsPaused
        wmppsPlaying
        wmppsScanForward
        wmppsScanReverse
        wmppsBuffering
        wmppsWaiting
        wmppsMediaEnded
        wmppsReconnecting
    End Enum

    Friend Interface IWMPSettings
        Property autoStart() As Boolean
        Property enableErrorDialogs() As Boolean
        Property volume() As Integer
        Property mute() As Boolean
        Function getMode(ByVal bstrMode As String) As Boolean
        Sub setMode(ByVal bstrMode As String, ByVal varfMode As Boolean)
    End Interface

    Friend Interface IWMPErrorItem
        ReadOnly Property errorCode() As Integer
        ReadOnly Property errorDescription() As String
    End Interface

    Friend Interface IWMPError
        ReadOnly Property errorCount() As Integer
        Default ReadOnly Property Item(ByVal dwIndex As Integer) As IWMPErrorItem
    End Interface

End Namespace

Namespace AxWMPLib

    Friend Class AxWindowsMediaPlayer
        Inherits Control
        Implements WMPLib.IWMPSettings, WMPLib.IWMPControls2, WMPLib.IWMPPlaylist

        Private m_sURL As String = ""
        Private m_eState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private m_dPosition As Double
        Private m_iMarker As Integer
        Private m_iVolume As Integer = 50
        Private m_bAutoStart As Boolean = True
        Private m_bErrorDialogs As Boolean = True
        Private m_bMute As Boolean
        Private ReadOnly m_oModes As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event ErrorEvent(ByVal sender As Object, ByVal e As EventArgs)

        Public Property stretchToFit As Boolean
        Public Property uiMode As String = "full"
        Public Property enableContextMenu As Boolean = True
        Public ReadOnly Property currentMedia As WMPLib.IWMPMedia
        Public ReadOnly Property [Error] As WMPLib.IWMPError

        Public ReadOnly Property settings() As WMPLib.IWMPSettings
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols() As WMPLib.IWMPControls2
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property currentPlaylist() As WMPLib.IWMPPlaylist
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property playState() As WMPLib.WMPPlayState
            Get
                Return m_eState
            End Get
        End Property

        ''' <summary>A new URL starts at position 0, and plays at once when autoStart is on.</summary>
        Public Property URL() As String
            Get
                Return m_sURL
            End Get
            Set(ByVal Value As String)
                If m_eState <> WMPLib.WMPPlayState.wmppsUndefined Then SetState(WMPLib.WMPPlayState.wmppsStopped)
                m_sURL = If(Value, "")
                m_dPosition = 0
                If m_bAutoStart AndAlso m_sURL <> "" Then SetState(WMPLib.WMPPlayState.wmppsPlaying)
            End Set
        End Property

        Private Sub SetState(ByVal NewState As WMPLib.WMPPlayState)
            If NewState = m_eState Then Exit Sub
            m_eState = NewState
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(NewState))
        End Sub

#Region "settings"
        Private Property autoStart() As Boolean Implements WMPLib.IWMPSettings.autoStart
            Get
                Return m_bAutoStart
            End Get
            Set(ByVal Value As Boolean)
                m_bAutoStart = Value
            End Set
        End Property
        Private Property enableErrorDialogs() As Boolean Implements WMPLib.IWMPSettings.enableErrorDialogs
            Get
                Return m_bErrorDialogs
            End Get
            Set(ByVal Value As Boolean)
                m_bErrorDialogs = Value
            End Set
        End Property
        Private Property volume() As Integer Implements WMPLib.IWMPSettings.volume
            Get
                Return m_iVolume
            End Get
            Set(ByVal Value As Integer)
                m_iVolume = Math.Max(0, Math.Min(100, Value))
            End Set
        End Property
        Private Property mute() As Boolean Implements WMPLib.IWMPSettings.mute
            Get
                Return m_bMute
            End Get
            Set(ByVal Value As Boolean)
                m_bMute = Value
            End Set
        End Property
        Private Function getMode(ByVal bstrMode As String) As Boolean Implements WMPLib.IWMPSettings.getMode
            Dim bValue As Boolean
            m_oModes.TryGetValue(bstrMode, bValue)
            Return bValue
        End Function
        Private Sub setMode(ByVal bstrMode As String, ByVal varfMode As Boolean) Implements WMPLib.IWMPSettings.setMode
            m_oModes(bstrMode) = varfMode
        End Sub
#End Region

#Region "Ctlcontrols"
        Private ReadOnly Property isAvailable(ByVal bstrItem As String) As Boolean Implements WMPLib.IWMPControls2.isAvailable
            Get
                Return m_sURL <> ""
            End Get
        End Property
        Private Sub play() Implements WMPLib.IWMPControls.play, WMPLib.IWMPControls2.play
            If m_sURL <> "" Then SetState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub
        Private Sub [stop]() Implements WMPLib.IWMPControls.stop, WMPLib.IWMPControls2.stop
            m_dPosition = 0
            If m_sURL <> "" Then SetState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub
        Private Sub pause() Implements WMPLib.IWMPControls.pause, WMPLib.IWMPControls2.pause
            If m_eState = WMPLib.WMPPlayState.wmppsPlaying Then SetState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub
        Private Sub fastForward() Implements WMPLib.IWMPControls.fastForward, WMPLib.IWMPControls2.fastForward
            If m_sURL <> "" Then SetState(WMPLib.WMPPlayState.wmppsScanForward)
        End Sub
        Private Sub fastReverse() Implements WMPLib.IWMPControls.fastReverse, WMPLib.IWMPControls2.fastReverse
            If m_sURL <> "" Then SetState(WMPLib.WMPPlayState.wmppsScanReverse)
        End Sub
        Private Property currentPosition() As Double Implements WMPLib.IWMPControls2.currentPosition
            Get
                Return m_dPosition
            End Get
            Set(ByVal Value As Double)
                m_dPosition = Math.Max(0, Value)
            End Set
        End Property
        Private ReadOnly Property currentPositionString() As String Implements WMPLib.IWMPControls2.currentPositionString
            Get
                Return TimeSpan.FromSeconds(Math.Floor(m_dPosition)).ToString("mm\:ss")
            End Get
        End Property
        ' The play list holds the one URL, so there is no next or previous item to go to.
        Private Sub [next]() Implements WMPLib.IWMPControls.next, WMPLib.IWMPControls2.next
        End Sub
        Private Sub previous() Implements WMPLib.IWMPControls.previous, WMPLib.IWMPControls2.previous
        End Sub
        Private Property currentItem() As WMPLib.IWMPMedia Implements WMPLib.IWMPControls2.currentItem
            Get
                Return currentMedia
            End Get
            Set(ByVal Value As WMPLib.IWMPMedia)
                _currentMedia = Value
            End Set
        End Property
        Private Property currentMarker() As Integer Implements WMPLib.IWMPControls2.currentMarker
            Get
                Return m_iMarker
            End Get
            Set(ByVal Value As Integer)
                m_iMarker = Value
            End Set
        End Property
        Private Sub playItem(ByVal pIWMPMedia As WMPLib.IWMPMedia) Implements WMPLib.IWMPControls.playItem, WMPLib.IWMPControls2.playItem
            _currentMedia = pIWMPMedia
            play()
        End Sub
        Private Sub [step](ByVal lStep As Integer) Implements WMPLib.IWMPControls2.step
            pause()
        End Sub
#End Region

        Private Sub clear() Implements WMPLib.IWMPPlaylist.clear
            [stop]()
            _currentMedia = Nothing
        End Sub

    End Class

End Namespace
