''' <summary>
''' A penalty in a team's list: the player's number and the penalty time left.
''' </summary>
Friend Class Penalty

    Public Player As Integer
    Public Time As TimeSpan

End Class
