''' <summary>
''' A clock that counts down while it runs and stops at zero. The scoreboard's timer advances
''' it; every change of its time is told by TimeChanged.
''' </summary>
Friend Class GameClock

    Private m_tsTime As TimeSpan
    Private m_bRunning As Boolean

    Public Event TimeChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The time left. A negative time is taken as zero, and a clock at zero stops.
    ''' </summary>
    Public Property Time() As TimeSpan
        Get
            Return m_tsTime
        End Get
        Set(ByVal value As TimeSpan)
            If value <= TimeSpan.Zero Then
                value = TimeSpan.Zero
                m_bRunning = False
            End If
            m_tsTime = value
            RaiseEvent TimeChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' True while the clock counts down. A clock at zero can't be started.
    ''' </summary>
    Public Property Running() As Boolean
        Get
            Return m_bRunning
        End Get
        Set(ByVal value As Boolean)
            m_bRunning = value AndAlso m_tsTime > TimeSpan.Zero
        End Set
    End Property

    ''' <summary>
    ''' Takes the elapsed time off the clock if it runs.
    ''' </summary>
    Public Sub Advance(ByVal tsElapsed As TimeSpan)
        If m_bRunning Then Time = m_tsTime - tsElapsed
    End Sub

End Class
