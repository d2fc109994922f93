''' <summary>
''' The options: team names, logos, the period length and whether window positions are saved.
''' OK keeps them in My.Settings; Cancel leaves everything as it was.
''' </summary>
Friend Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTeamNameHome.Text = My.Settings.TeamNameHome
        txtTeamNameVisitor.Text = My.Settings.TeamNameVisitor
        txtTeamLogoHome.Text = My.Settings.TeamLogoHome
        txtTeamLogoVisitor.Text = My.Settings.TeamLogoVisitor
        txtScoreboardLogo.Text = My.Settings.ScoreboardLogo
        tsPeriodLength.Time = My.Settings.PeriodLength
        chkSaveWindowPositions.Checked = My.Settings.SaveWindowPositions
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.TeamNameHome = txtTeamNameHome.Text
        My.Settings.TeamNameVisitor = txtTeamNameVisitor.Text
        My.Settings.TeamLogoHome = txtTeamLogoHome.Text
        My.Settings.TeamLogoVisitor = txtTeamLogoVisitor.Text
        My.Settings.ScoreboardLogo = txtScoreboardLogo.Text
        My.Settings.PeriodLength = tsPeriodLength.Time
        My.Settings.SaveWindowPositions = chkSaveWindowPositions.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Each "..." button picks an image file for the path box of the same name.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            btnBrowseTeamLogoHome.Click, btnBrowseTeamLogoVisitor.Click, btnBrowseScoreboardLogo.Click
        Dim txtPath As Control = Me.Controls(CType(sender, Control).Name.Replace("btnBrowse", "txt"))
        dlgOpenImage.FileName = txtPath.Text
        If dlgOpenImage.ShowDialog(Me) = DialogResult.OK Then
            txtPath.Text = dlgOpenImage.FileName
        End If
    End Sub

End Class
