' Computes a clock reading as a base time offset by a stopwatch's elapsed time, added when
' counting up and subtracted when counting down. Setting ClockTime or changing Direction folds the
' elapsed time into the base and measures again from zero, while Running only starts or stops the
' measurement.
Imports System
Namespace GALRARIX.Timing
Class TimeKeeper
#Region " Local interface variables "
    Property Direction() As CountDirectionEnum
        Get
            Return m_lDirection
        End Get
        Set(ByVal value As CountDirectionEnum)
            If (value = m_lDirection) Then
                Return
            End If
            Dim bWasRunning As Boolean = Running()
            ' The setter's Reset also stops the stopwatch, so the next lines restore the running
            ' state; e.g. base 10:00 counting down with 2:00 elapsed becomes base 8:00.
            Me.ClockTime = Me.ClockTime()

            m_lDirection = value
            Running = bWasRunning
        End Set
    End Property
    Dim m_lDirection As CountDirectionEnum

    Property Running() As Boolean
        Get
            Return m_StopWatch.IsRunning()
        End Get
        Set(ByVal value As Boolean)
            If value = m_StopWatch.IsRunning() Then
                Return
            End If

            If value Then
                m_StopWatch.Start()
            Else
                m_StopWatch.Stop()
            End If
        End Set
    End Property

    Property ClockTime() As TimeSpan
        Get
            If (m_lDirection = CountDirectionEnum.Down) Then
                ' Can go negative: base 1:00 with 1:30 elapsed gives -0:30.
                Return m_BaseTime.Subtract(m_StopWatch.Elapsed)
            Else
                Return m_BaseTime.Add(m_StopWatch.Elapsed)
            End If
        End Get
        Set(ByVal value As TimeSpan)
            m_StopWatch.Reset()
            m_BaseTime = value
        End Set
    End Property
    Dim m_BaseTime As TimeSpan
    Dim m_StopWatch As Stopwatch

#End Region

#Region " Local enums "
    Enum CountDirectionEnum
        Down
        Up
    End Enum
#End Region
End Class
End Namespace
