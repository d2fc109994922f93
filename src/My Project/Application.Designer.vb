Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The scoreboard is the main form: it holds the game and shows the controller beside
        ''' itself when it loads. Closing it ends the program.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Lacrosse_Scoreboard_Pro.My.MyProject.Forms.frmScoreboard
        End Sub

    End Class

End Namespace
