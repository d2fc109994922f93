Namespace My.Resources

    ''' <summary>
    ''' The project's resources: the buzzer and horn sounds, short generated tones in WAV form.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Lacrosse_Scoreboard_Pro.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Buzzer() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Buzzer"), Byte())
            End Get
        End Property

        Friend ReadOnly Property Horn() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Horn"), Byte())
            End Get
        End Property

    End Module

End Namespace
