' Wraps a SoundPlayer to play a sound once, loop it indefinitely, or loop it for a set time, with
' a Timers.Timer ending the timed case. Setting SoundLocation stops any playback and builds a
' fresh player. The play methods, StopPlaying and the timer's Elapsed handler share the looping
' and timed flags under one lock. A timer tick that arrives after a newer call finds the timed
' flag cleared and does nothing. Playback errors are swallowed.
Option Strict Off
Imports System.Media
Imports System.Timers

Namespace GALRARIX.Common
Friend Class PlaySound

    Private m_oSoundPlayer As New SoundPlayer()
    ''' <summary>
    ''' WithEvents lets m_oTimer_Elapsed handle its ticks; the constructor makes the timer one-shot.
    ''' </summary>
    Private WithEvents m_oTimer As New System.Timers.Timer()

    Private m_IsLooping As Boolean
    ''' <summary>
    ''' True only while a PlayTime loop waits for its timer; the Elapsed handler acts only when this
    ''' is set.
    ''' </summary>
    Private m_IsTimed As Boolean
    Private ReadOnly m_oLock As New Object()

    Public Property SoundLocation() As String
        Get
            Return m_oSoundPlayer.SoundLocation
        End Get
        Set(ByVal Value As String)
            ' Stops the old player and timer before replacing the player, so a pending timed stop
            ' cannot act on the new sound.
            StopPlaying()
            m_oSoundPlayer = New SoundPlayer()
            Try
                m_oSoundPlayer.SoundLocation = Value
                ' Loaded here, not on a worker thread, so a missing file fails into the Catch below.
                m_oSoundPlayer.Load()
            Catch ex As Exception
            ' always fail silently

            End Try
        End Set
    End Property


    ''' <summary>
    ''' Returns False for an empty location. Otherwise it loads, starts and stops a separate player,
    ''' leaving the class's own player untouched, and passes any exception back through
    ''' LoadException.
    ''' </summary>
    Function IsPlayable(ByRef SoundLocation As String, Optional ByRef LoadException As Exception = Nothing) As Boolean
        'uses a a temp player to check if a sound is loadable/playable.
        Dim oSoundPlayer As New SoundPlayer()

        If SoundLocation = "" Then
            Return False
        End If

        Try
            oSoundPlayer.SoundLocation = SoundLocation
            oSoundPlayer.Load()
            oSoundPlayer.Play()
            oSoundPlayer.Stop()

        Catch ex As Exception
            LoadException = ex
            Return False
        End Try

        LoadException = Nothing
        Return True

    End Function


    Sub PlayOnce()
        SyncLock m_oLock
        m_IsTimed = False
        m_IsLooping = False
        m_oTimer.Enabled = False
        If m_oSoundPlayer.SoundLocation = "" Then Exit Sub
        Try
            m_oSoundPlayer.Play()
        Catch ex As Exception
            ' swallow the error
        End Try
        End SyncLock
    End Sub

    Sub PlayTime(ByRef Duration As TimeSpan)
        SyncLock m_oLock
        m_IsTimed = False
        m_IsLooping = False
        m_oTimer.Enabled = False
        If m_oSoundPlayer.SoundLocation = "" Then Exit Sub
        Try
            m_oSoundPlayer.PlayLooping()
        Catch ex As Exception
            ' swallow the error
            Exit Sub
        End Try
        ' Interval takes milliseconds, so a 2.5-second TimeSpan gives 2500.
        m_oTimer.Interval = Duration.TotalMilliseconds
        ' Set only after PlayLooping succeeds, so a failed start leaves no timer armed.
        m_IsTimed = True
        m_oTimer.Enabled = True
        End SyncLock
    End Sub

    Sub PlayLooping()
        SyncLock m_oLock
        m_IsTimed = False
        m_oTimer.Enabled = False
        If m_oSoundPlayer.SoundLocation = "" Then Exit Sub
        Try
            m_oSoundPlayer.PlayLooping()
            ' Set only after PlayLooping succeeds.
            m_IsLooping = True
        Catch ex As Exception
            ' swallow the error
        End Try
        End SyncLock
    End Sub


    Sub StopPlaying()
        SyncLock m_oLock
        m_IsTimed = False
        m_oTimer.Enabled = False
        m_oSoundPlayer.Stop()
        m_IsLooping = False
        End SyncLock
    End Sub


    ReadOnly Property IsLooping() As Boolean
        Get
            Return m_IsLooping
        End Get
    End Property

    Private Sub m_oTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_oTimer.Elapsed
        SyncLock m_oLock
        ' A tick racing a later call that cleared the flag exits here without stopping the newer
        ' playback.
        If Not m_IsTimed Then Exit Sub
        m_IsTimed = False
        m_oTimer.Enabled = False
        m_oSoundPlayer.Stop()
        m_IsLooping = False
        End SyncLock
    End Sub

    Sub New()
        ' With AutoReset False, Elapsed fires once per arming.
        m_oTimer.AutoReset = False
    End Sub

End Class

End Namespace
