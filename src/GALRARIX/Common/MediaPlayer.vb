' Wraps a Windows Media Player ActiveX control in a user control that plays media without the
' player's own interface. When the player cannot be created or attached, the control shows a "not
' installed" label instead. The constructor runs the designer setup and then SetupControl, which
' creates the player, sets the label's visibility from the install flag, sizes all children and
' builds the open-file dialog filter. Every public playback member checks the player field for
' Nothing first, so without a player they return neutral values (empty string, zero, False, None)
' rather than touching it. Player errors and the end-of-media state are re-raised as this
' control's own MediaError and MediaEnded events.
Option Strict On
Option Explicit On
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace GALRARIX.Common
Partial Friend Class MediaPlayer

#Region "Private Members"
    ''' <summary>
    ''' This is Nothing when the ActiveX control could not be created or attached. The WithEvents
    ''' declaration is what wires the ErrorEvent and PlayStateChange handlers below to it.
    ''' </summary>
    Private WithEvents m_oMediaPlayer As AxWMPLib.AxWindowsMediaPlayer
    ''' <summary>
    ''' Held in a field so the autosize helper for the fallback label stays referenced for the
    ''' control's lifetime.
    ''' </summary>
    Private m_oNotInstalledAutoSize As TextAutoSize
    ''' <summary>
    ''' Set only by InitializeMediaPlayer, and True only when the player was created, attached and
    ''' had its z-order arranged.
    ''' </summary>
    Private m_IsMediaPlayerInstalled As Boolean = False
#End Region

#Region "Classes"

    ''' <summary>
    ''' Carries one error item's description and code to MediaError handlers. Its constructor is
    ''' Friend, so only code in this assembly can create one.
    ''' </summary>
    Public Class ErrorDetail
        Private m_sDescription As String
        Private m_iCode As Integer

        Friend Sub New(ByVal Description As String, ByVal Code As Integer)
            m_sDescription = Description
            m_iCode = Code
        End Sub

        Public ReadOnly Property Description() As String
            Get
                Return m_sDescription
            End Get
        End Property

        Public ReadOnly Property Code() As Integer
            Get
                Return m_iCode
            End Get
        End Property
    End Class

#End Region

#Region "Enums"

    Public Enum PlayStateEnum
        None
        Stopped
        Playing
        Paused
    End Enum

#End Region

#Region "Events"

    Public Event MediaEnded(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MediaError(ByVal sender As Object, ByVal Details As MediaPlayer.ErrorDetail)

#End Region

#Region "Private Functions"

#Region "Controls"

    ''' <summary>
    ''' Gives the player, the transparent overlay panel and the fallback label the full client area,
    ''' so all three sit on top of one another. The player is skipped when it was never created.
    ''' </summary>
    Private Sub UpdateChildBounds()
        Dim rClientRectangle As Rectangle = New Rectangle(Point.Empty, Me.Size)
        If m_oMediaPlayer IsNot Nothing Then
            m_oMediaPlayer.Bounds = rClientRectangle
        End If
        pnlTransparent.Bounds = rClientRectangle
        lblNotInstalled.Bounds = rClientRectangle
    End Sub

    Private Sub MediaPlayer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        UpdateChildBounds()
    End Sub

#End Region

#Region "Media Player"

    Public Function IsMediaPlayerInstalled() As Boolean
        Return m_IsMediaPlayerInstalled
    End Function

    ''' <summary>
    ''' Raises MediaError once per item in the player's error queue, in queue order, and skips null
    ''' entries. For example, a queue holding two errors produces two events.
    ''' </summary>
    Private Sub m_oMediaPlayer_ErrorEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oMediaPlayer.ErrorEvent
        If m_oMediaPlayer Is Nothing Then Exit Sub
        If m_oMediaPlayer.Error Is Nothing Then Exit Sub

        For iError As Integer = 0 To m_oMediaPlayer.Error.errorCount - 1
            Dim oError As WMPLib.IWMPErrorItem = m_oMediaPlayer.Error.Item(iError)
            If oError IsNot Nothing Then
                Dim Details As MediaPlayer.ErrorDetail = New MediaPlayer.ErrorDetail(oError.errorDescription, oError.errorCode)
                RaiseEvent MediaError(Me, Details)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only the end-of-media state is forwarded here and every other transition is ignored. Callers
    ''' read the current state through PlayState instead.
    ''' </summary>
    Private Sub m_oMediaPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles m_oMediaPlayer.PlayStateChange
        Select Case e.newState
            Case 8 'Media Ended
                RaiseEvent MediaEnded(Me, New System.EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Creation and attachment are tried separately. If constructing the ActiveX wrapper fails,
    ''' there is nothing to clean up. If Controls.Add or CreateControl fails, the half-attached
    ''' control is removed and the field cleared, so the Nothing checks elsewhere apply.
    ''' </summary>
    Private Sub InitializeMediaPlayer()
        Try
            m_oMediaPlayer = New AxWMPLib.AxWindowsMediaPlayer
        Catch ex As Exception
            m_IsMediaPlayerInstalled = False
            Exit Sub
        End Try
        Try
            Me.Controls.Add(m_oMediaPlayer)
            m_oMediaPlayer.CreateControl()
        Catch ex As Exception
            Me.Controls.Remove(m_oMediaPlayer)
            m_oMediaPlayer = Nothing
            m_IsMediaPlayerInstalled = False
            Exit Sub
        End Try
        m_oMediaPlayer.TabStop = False
        ' Index 0 is the front of the z-order, so the transparent panel ends up above the newly
        ' added player.
        Me.Controls.SetChildIndex(pnlTransparent, 0)
        m_IsMediaPlayerInstalled = True
        ' do setup on media player
        With m_oMediaPlayer
            ' Autostart is turned off so playback begins only through Play, and error dialogs are
            ' turned off so errors surface only through ErrorEvent and MediaError.
            With .settings
                .autoStart = False
                .enableErrorDialogs = False
                .volume = 100
                .mute = False
            End With
            .stretchToFit = True
            ' The "none" mode hides the player's own transport controls, and stretchToFit makes
            ' video fill the control's bounds.
            .uiMode = "none"
            .enableContextMenu = False
        End With
    End Sub

    ''' <summary>
    ''' Order matters here. The player must be created first so the install flag is known before the
    ''' label's visibility is set, and bounds are applied afterwards so the player gets sized too.
    ''' </summary>
    Private Sub SetupControl()
        'get controls ready
        InitializeMediaPlayer()
        'get autosize setup
        m_oNotInstalledAutoSize = New TextAutoSize(True, lblNotInstalled)
        lblNotInstalled.Visible = Not m_IsMediaPlayerInstalled
        'set bounds of controls
        UpdateChildBounds()
        'build up possible file filter
        SetupFilter()
    End Sub

#End Region

#Region "File Filter Management"

    ''' <summary>
    ''' The first dialog entry combines every extension from every group. It is followed by one
    ''' entry per group and a final catch-all. Both accumulators are passed ByRef, so each call
    ''' appends to them.
    ''' </summary>
    Private Sub SetupFilter()
        Dim FilterString As String = ""
        Dim ExtensionsString As String = ""
        SetupFilterAddOption(FilterString, ExtensionsString, "Media Playlist", New String() {"asx", "wax", "m3u", "wpl", "wvx", "wmx", "search-ms"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Microsoft Recorded TV Show", New String() {"dvr-ms", "wtv"})
        SetupFilterAddOption(FilterString, ExtensionsString, "MIDI file (midi)", New String() {"mid", "rmi", "midi"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Movie file (mpeg)", New String() {"mpeg", "mpg", "m1v", "m2v", "mod", "mpa", "mpe", "ifo", "vob"})
        SetupFilterAddOption(FilterString, ExtensionsString, "MP4 Audio file", New String() {"m4a"})
        SetupFilterAddOption(FilterString, ExtensionsString, "MP4 Video file", New String() {"mp4", "m4v", "mp4v", "3gp", "3gpp", "3g2", "3gp2"})
        SetupFilterAddOption(FilterString, ExtensionsString, "MPEG-2 TS Video file", New String() {"m2ts", "m2t", "mts", "ts", "tts"})
        SetupFilterAddOption(FilterString, ExtensionsString, "QuickTime Movie file", New String() {"mov"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Windows audio file (wav)", New String() {"wav", "snd", "au", "aif", "aifc", "aiff", "wma", "mp2", "mp3", "adts", "adt", "aac"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Windows Media file (asf)", New String() {"asf", "wm", "wma", "wmv", "wmd"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Windows picture file (jpg)", New String() {"jpg", "jpeg"})
        SetupFilterAddOption(FilterString, ExtensionsString, "Windows video file (avi)", New String() {"avi", "wmv"})
        'finish off with 'Any file' option
        FilterString &= "|Any File (*.*)|*.*"
        'combine into single string
        FilterString = "Media files (all types)|" & ExtensionsString & "|" & FilterString
        'set filters
        ofdMedia.Filter = FilterString
    End Sub

    ''' <summary>
    ''' Joins the extensions into a pattern such as "*.dvr-ms;*.wtv". It appends "name
    ''' (pattern)|pattern" to the filter, prefixed with "|" when the filter is not empty, and
    ''' appends the same pattern to the combined list with a ";" separator. For example, the
    ''' recorded TV group added to a non-empty filter appends "|Microsoft Recorded TV Show
    ''' (*.dvr-ms;*.wtv)|*.dvr-ms;*.wtv".
    ''' </summary>
    Private Sub SetupFilterAddOption(ByRef TheFilter As String, ByRef AllExtensions As String, ByVal OptionName As String, ByVal OptionExtensions() As String)
        Dim ThisPartFilter As String = ""
        If TheFilter <> "" Then TheFilter &= "|"
        For Each sExtension As String In OptionExtensions
            If ThisPartFilter <> "" Then ThisPartFilter &= ";"
            ThisPartFilter &= "*." & sExtension
        Next
        If AllExtensions <> "" Then AllExtensions &= ";"
        AllExtensions &= ThisPartFilter
        TheFilter = TheFilter & OptionName & " (" & ThisPartFilter & ")|" & ThisPartFilter
    End Sub

#End Region

#End Region

#Region "Public Member Functions"

#Region "Constructors"

    ''' <summary>
    ''' The designer components must exist before SetupControl runs, because it uses the label, the
    ''' panel and the file dialog.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupControl()
    End Sub

#End Region

#Region "Media Properties and Methods"

    ''' <summary>
    ''' Without a player, reading returns "" and writing is ignored. An unchanged value is skipped,
    ''' so reassigning the same URL does not reload the media. Setting "" also clears the current
    ''' playlist.
    ''' </summary>
    Public Property URL() As String
        Get
            If m_oMediaPlayer Is Nothing Then Return ""
            Return m_oMediaPlayer.URL
        End Get
        Set(ByVal Value As String)
            If m_oMediaPlayer Is Nothing Then Exit Property
            If Value = m_oMediaPlayer.URL Then Exit Property
            m_oMediaPlayer.URL = Value
            If Value = "" Then
                m_oMediaPlayer.currentPlaylist.clear()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The state is read before the URL assignment, so the decision reflects the old media.
    ''' Playback resumes only if that state was Playing, which includes buffering and scanning.
    ''' Paused or stopped media stays idle after the switch.
    ''' </summary>
    Public Sub SetURLKeepPlayState(ByVal URL As String)
        Dim bWasPlaying As Boolean
        bWasPlaying = (PlayState = PlayStateEnum.Playing)
        Me.URL = URL
        If bWasPlaying = True Then Me.Play()
    End Sub

    ''' <summary>
    ''' Opens the dialog at the given name and returns the chosen path, or "" when the user cancels.
    ''' Callers can therefore treat an empty result as no selection.
    ''' </summary>
    Public Function PromptForFile(ByVal CurrentFileName As String) As String
        ofdMedia.FileName = CurrentFileName
        If ofdMedia.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return ofdMedia.FileName
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Play, Pause and StopPlayback do nothing when no player exists.
    ''' </summary>
    Public Sub Play()
        If m_oMediaPlayer Is Nothing Then Exit Sub
        m_oMediaPlayer.Ctlcontrols.play()
    End Sub

    Public Sub Pause()
        If m_oMediaPlayer Is Nothing Then Exit Sub
        m_oMediaPlayer.Ctlcontrols.pause()
    End Sub

    Public Sub StopPlayback()
        If m_oMediaPlayer Is Nothing Then Exit Sub
        m_oMediaPlayer.Ctlcontrols.stop()
    End Sub

    ''' <summary>
    ''' Maps to the player's "loop" mode setting and reads False when there is no player.
    ''' </summary>
    Public Property LoopMedia() As Boolean
        Get
            If m_oMediaPlayer Is Nothing Then Return False
            Return m_oMediaPlayer.settings.getMode("loop")
        End Get
        Set(ByVal Value As Boolean)
            If m_oMediaPlayer Is Nothing Then Exit Property
            m_oMediaPlayer.settings.setMode("loop", Value)
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this runtime-only value out of the designer's property grid. Duration
    ''' is 0 when there is no player or no current media.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Duration() As Double
        Get
            If m_oMediaPlayer Is Nothing Then Return 0
            If m_oMediaPlayer.currentMedia Is Nothing Then Return 0
            Return m_oMediaPlayer.currentMedia.duration
        End Get
    End Property

    ''' <summary>
    ''' The value passes straight through to the player's current position. It reads 0, and writes
    ''' are ignored, when there is no player.
    ''' </summary>
    <Browsable(False)> _
    Public Property Position() As Double
        Get
            If m_oMediaPlayer Is Nothing Then Return 0
            Return m_oMediaPlayer.Ctlcontrols.currentPosition
        End Get
        Set(ByVal Value As Double)
            If m_oMediaPlayer Is Nothing Then Exit Property
            m_oMediaPlayer.Ctlcontrols.currentPosition = Value
        End Set
    End Property

    ''' <summary>
    ''' Collapses the player's states into this control's enum. Playing, scanning, buffering,
    ''' waiting and reconnecting all count as Playing, paused maps to Paused, and every other state
    ''' maps to Stopped. None is returned only when there is no player.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property PlayState() As MediaPlayer.PlayStateEnum
        Get
            If m_oMediaPlayer Is Nothing Then Return PlayStateEnum.None
            Select Case m_oMediaPlayer.playState
                Case WMPLib.WMPPlayState.wmppsPlaying, _
                     WMPLib.WMPPlayState.wmppsScanForward, _
                     WMPLib.WMPPlayState.wmppsScanReverse, _
                     WMPLib.WMPPlayState.wmppsBuffering, _
                     WMPLib.WMPPlayState.wmppsWaiting, _
                     WMPLib.WMPPlayState.wmppsReconnecting
                    Return PlayStateEnum.Playing
                Case WMPLib.WMPPlayState.wmppsPaused
                    Return PlayStateEnum.Paused
                Case Else
                    Return PlayStateEnum.Stopped
            End Select
        End Get
    End Property

#End Region

#End Region

End Class
End Namespace
