Module modSettings

    ''' <summary>
    ''' True when the options say that the windows' places and sizes are restored at the start.
    ''' </summary>
    Public Function SaveWindowState() As Boolean
        Return My.Settings.SaveWindowPositions
    End Function

End Module
