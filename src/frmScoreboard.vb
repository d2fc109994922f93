Partial Friend Class frmScoreboard

    ''' <summary>
    ''' Key under which this window's position is saved for the product.
    ''' </summary>
    Private Const cWindowName As String = "Scoreboard"

    ''' <summary>
    ''' The running period clock. The controller's Set button puts a time on it.
    ''' </summary>
    Friend WithEvents hPeriodTime As New GameClock

    ''' <summary>
    ''' Asks the operator a yes/no question. Tests put their own answer in its place.
    ''' </summary>
    Friend Shared AskYesNo As Func(Of String, Boolean) = _
        Function(sQuestion) MsgBox(sQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes

    ''' <summary>
    ''' Tells the operator something. Tests catch the message in its place.
    ''' </summary>
    Friend Shared Tell As Action(Of String) = Sub(sMessage) MsgBox(sMessage)

    Private m_oWindowState As GALRARIX.Common.WindowState
    Private m_oStretch As GALRARIX.Common.Stretch
    Private m_oCover As New GALRARIX.Common.RedrawCover(Me)

    Private tasTeamNames As GALRARIX.Common.TextAutoSize
    Private tasPlayerPenalty As GALRARIX.Common.TextAutoSize
    Private tasPeriod As GALRARIX.Common.TextAutoSize

    Friend m_oPenaltiesHome As New List(Of Penalty)
    Friend m_oPenaltiesVisitor As New List(Of Penalty)

    'The list and penalty that Save writes to; the penalty is Nothing for a new one
    Private m_oEditList As List(Of Penalty)
    Private m_oEditPenalty As Penalty

    'True while the penalty clocks run with the period clock
    Friend m_bPenaltyClocksRunning As Boolean

    'True while this window shows the time of day in place of the period clock
    Friend m_bShowTimeOfDay As Boolean

    'The sounds playing, Nothing while silent
    Friend m_oBuzzer As Media.SoundPlayer
    Friend m_oHorn As Media.SoundPlayer

    Private ReadOnly m_oWatch As Stopwatch = Stopwatch.StartNew()

#Region "Game"

    Private Sub frmScoreboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_oStretch = New GALRARIX.Common.Stretch(Me, Nothing)
        m_oStretch.RecordProps()

        m_oWindowState = New GALRARIX.Common.WindowState("Lacrosse Scoreboard Pro", cWindowName, Me)
        If SaveWindowState() Then m_oWindowState.Load()

        tasTeamNames = New GALRARIX.Common.TextAutoSize(False, lblTeamNameHome, lblTeamNameVisitor)
        tasPlayerPenalty = New GALRARIX.Common.TextAutoSize(False, lblPenaltyPlayerHome, lblPenaltyPlayerVisitor, lblPenaltyTimeHome, lblPenaltyTimeVisitor)
        tasPeriod = New GALRARIX.Common.TextAutoSize(False, lblPeriod)

        ' The controller is the operator's window beside this one.
        frmController.Show()
        ' The controller's period label holds a layout sample until it is given this text.
        ShowText(lblPeriod.Name, lblPeriod.Text)
        ApplySettings()
        NewGame()
    End Sub

    Public Sub NewGameWithPrompt()
        If AskYesNo("Start a new game? The scores, period, clock and penalties are reset.") Then
            NewGame()
        End If
    End Sub

    ''' <summary>
    ''' Scores 0, the first period, the clock stopped at the period length, no penalties and no
    ''' timeout.
    ''' </summary>
    Private Sub NewGame()
        SetNumber(lednScoreHome, 0)
        SetNumber(lednScoreVisitor, 0)
        SetNumber(lednPeriod, 1)
        StopAllClocks()
        PeriodClockReset()
        m_oPenaltiesHome.Clear()
        m_oPenaltiesVisitor.Clear()
        m_oEditList = Nothing
        ShowPenalties()
        ShowTimeout(False)
    End Sub

    Public Sub ScoreHomePlus1()
        SetNumber(lednScoreHome, lednScoreHome.Value + 1)
    End Sub

    Public Sub ScoreHomeMinus1()
        SetNumber(lednScoreHome, lednScoreHome.Value - 1)
    End Sub

    Public Sub ScoreVisitorPlus1()
        SetNumber(lednScoreVisitor, lednScoreVisitor.Value + 1)
    End Sub

    Public Sub ScoreVisitorMinus1()
        SetNumber(lednScoreVisitor, lednScoreVisitor.Value - 1)
    End Sub

    Public Sub PeriodPlus1()
        SetNumber(lednPeriod, lednPeriod.Value + 1)
    End Sub

    Public Sub PeriodMinus1()
        SetNumber(lednPeriod, lednPeriod.Value - 1)
    End Sub

    ''' <summary>
    ''' The LED takes no value outside its range, so the controller is given what it kept.
    ''' </summary>
    Private Sub SetNumber(ByVal oLED As GALRARIX.LED.LEDNumber, ByVal lValue As Long)
        oLED.Value = lValue
        ShowText(oLED.Name, oLED.Text)
    End Sub

    ''' <summary>
    ''' Shows the text in the element of that name on both windows.
    ''' </summary>
    Private Sub ShowText(ByVal sName As String, ByVal sText As String)
        Me.Controls(sName).Text = sText
        frmController.Controls(sName).Text = sText
    End Sub

    Public Sub TimeOutPressed()
        StopAllClocks()
        ShowTimeout(Not lblTimeout.Visible)
    End Sub

    Private Sub ShowTimeout(ByVal bShow As Boolean)
        lblTimeout.Visible = bShow
        frmController.lblTimeout.Visible = bShow
    End Sub

    Public Sub ShowHelp()
        Tell("Keyboard shortcuts:" & vbCrLf & vbCrLf & _
             "Left / Right" & vbTab & "highlight the previous / next element" & vbCrLf & _
             "Up / Down" & vbTab & "raise / lower the highlighted element (a clock by one second)" & vbCrLf & _
             "B" & vbTab & "buzzer, while held" & vbCrLf & _
             "H" & vbTab & "horn, while held" & vbCrLf & _
             "F11" & vbTab & "full screen on / off")
    End Sub

#End Region

#Region "Clocks"

    Public Sub PeriodClockStartStop()
        hPeriodTime.Running = Not hPeriodTime.Running
    End Sub

    Public Sub PeriodClockReset()
        hPeriodTime.Time = My.Settings.PeriodLength
    End Sub

    ''' <summary>
    ''' Starts the period clock and the penalty clocks together, or stops them if any runs.
    ''' </summary>
    Public Sub AllClocksStartStop()
        Dim bStart As Boolean = Not (hPeriodTime.Running Or m_bPenaltyClocksRunning)
        hPeriodTime.Running = bStart
        m_bPenaltyClocksRunning = bStart
    End Sub

    Private Sub StopAllClocks()
        hPeriodTime.Running = False
        m_bPenaltyClocksRunning = False
    End Sub

    Public Sub GameClockSwitch()
        m_bShowTimeOfDay = Not m_bShowTimeOfDay
        ShowPeriodTime()
    End Sub

    Private Sub ShowPeriodTime()
        If m_bShowTimeOfDay Then
            ledtPeriodTime.Text = Now.ToString("H:mm")
        Else
            ledtPeriodTime.Time = hPeriodTime.Time
        End If
    End Sub

    Private Sub hPeriodTime_TimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hPeriodTime.TimeChanged
        frmController.ledtPeriodTime.Time = hPeriodTime.Time
        ShowPeriodTime()
    End Sub

    Private Sub tmrClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        Dim tsElapsed As TimeSpan = m_oWatch.Elapsed
        m_oWatch.Restart()
        AdvanceClocks(tsElapsed)
        If m_bShowTimeOfDay Then ShowPeriodTime()
    End Sub

    ''' <summary>
    ''' Takes the elapsed time off the running clocks. Only the first two penalties of a team,
    ''' the ones on the display, run.
    ''' </summary>
    Friend Sub AdvanceClocks(ByVal tsElapsed As TimeSpan)
        Dim bPeriodRunning As Boolean = hPeriodTime.Running
        hPeriodTime.Advance(tsElapsed)
        If m_bPenaltyClocksRunning Then
            For Each oList As List(Of Penalty) In {m_oPenaltiesHome, m_oPenaltiesVisitor}
                For Each oPenalty As Penalty In oList.Take(2)
                    oPenalty.Time -= tsElapsed
                Next
            Next
            ShowPenalties()
        End If
        ' The penalty clocks stop with the period clock when it runs out.
        If bPeriodRunning And Not hPeriodTime.Running Then m_bPenaltyClocksRunning = False
    End Sub

#End Region

#Region "Penalties"

    ''' <summary>
    ''' Readies the controller's edit fields for a new penalty of that team.
    ''' </summary>
    Public Sub PenaltyNew(ByVal bHome As Boolean)
        m_oEditList = PenaltyList(bHome)
        m_oEditPenalty = Nothing
        frmController.txtPenaltyEditPlayer.Text = ""
        frmController.tsPenaltyEditTime.Time = TimeSpan.FromMinutes(1)
        frmController.txtPenaltyEditPlayer.Focus()
    End Sub

    ''' <summary>
    ''' Loads the selected penalty of that team into the edit fields; Save writes it back.
    ''' </summary>
    Public Sub PenaltyEdit(ByVal bHome As Boolean)
        Dim iRow As Integer = SelectedPenalty(bHome)
        If iRow < 0 Then Exit Sub
        m_oEditList = PenaltyList(bHome)
        m_oEditPenalty = m_oEditList(iRow)
        frmController.txtPenaltyEditPlayer.Text = CStr(m_oEditPenalty.Player)
        frmController.tsPenaltyEditTime.Time = m_oEditPenalty.Time
    End Sub

    Public Sub PenaltyDelete(ByVal bHome As Boolean)
        Dim iRow As Integer = SelectedPenalty(bHome)
        If iRow < 0 Then Exit Sub
        PenaltyList(bHome).RemoveAt(iRow)
        m_oEditList = Nothing
        ShowPenalties()
    End Sub

    ''' <summary>
    ''' Adds the penalty in the edit fields to the team chosen with New Penalty, or writes back
    ''' the one chosen with Edit Selected.
    ''' </summary>
    Public Sub PenaltySave()
        Dim sPlayer As String = frmController.txtPenaltyEditPlayer.Text.Trim()
        If m_oEditList Is Nothing Then
            Tell("Press New Penalty or Edit Selected first.")
            Exit Sub
        End If
        If Not (sPlayer Like "#" Or sPlayer Like "##") Then
            Tell("Enter the player's number.")
            Exit Sub
        End If

        Dim oPenalty As New Penalty
        oPenalty.Player = CInt(sPlayer)
        oPenalty.Time = frmController.tsPenaltyEditTime.Time
        ' The list may have changed since Edit Selected; one that ran out meanwhile is added again.
        Dim iRow As Integer = m_oEditList.IndexOf(m_oEditPenalty)
        If iRow < 0 Then
            m_oEditList.Add(oPenalty)
        Else
            m_oEditList(iRow) = oPenalty
        End If
        m_oEditList = Nothing
        ShowPenalties()
    End Sub

    Private Function PenaltyList(ByVal bHome As Boolean) As List(Of Penalty)
        Return If(bHome, m_oPenaltiesHome, m_oPenaltiesVisitor)
    End Function

    Private Function SelectedPenalty(ByVal bHome As Boolean) As Integer
        Dim oRow As DataGridViewRow = If(bHome, frmController.dgvPenaltyListHome, frmController.dgvPenaltyListVisitor).CurrentRow
        If oRow Is Nothing Then Return -1
        Return oRow.Index
    End Function

    ''' <summary>
    ''' Drops the penalties that reached 0:00, then shows the lists in the controller's grids
    ''' and the first two penalties of each team on both windows' LEDs.
    ''' </summary>
    Private Sub ShowPenalties()
        ShowPenaltyList(m_oPenaltiesHome, "Home", frmController.dgvPenaltyListHome)
        ShowPenaltyList(m_oPenaltiesVisitor, "Visitor", frmController.dgvPenaltyListVisitor)
    End Sub

    Private Sub ShowPenaltyList(ByVal oList As List(Of Penalty), ByVal sTeam As String, ByVal dgvList As DataGridView)
        oList.RemoveAll(Function(oPenalty) oPenalty.Time <= TimeSpan.Zero)

        ' The rows are updated in place, so the operator's selection stays while the clocks run.
        Do While dgvList.Rows.Count > oList.Count
            dgvList.Rows.RemoveAt(dgvList.Rows.Count - 1)
        Loop
        Do While dgvList.Rows.Count < oList.Count
            dgvList.Rows.Add()
        Loop
        For i As Integer = 0 To oList.Count - 1
            dgvList.Rows(i).SetValues(oList(i).Player, oList(i).Time.ToString("m\:ss"))
        Next

        For i As Integer = 1 To 2
            If i <= oList.Count Then
                ' The LED formats the time; the controller is given the text it shows.
                Dim ledtTime As GALRARIX.LED.LEDTime = CType(Me.Controls("ledtPenaltyTime" & sTeam & i), GALRARIX.LED.LEDTime)
                ledtTime.Time = oList(i - 1).Time
                ShowText(ledtTime.Name, ledtTime.Text)
                ShowText("lednPenaltyPlayer" & sTeam & i, CStr(oList(i - 1).Player))
            Else
                ShowText("lednPenaltyPlayer" & sTeam & i, "")
                ShowText("ledtPenaltyTime" & sTeam & i, "")
            End If
        Next
    End Sub

#End Region

#Region "Sounds"

    Public Sub BuzzerStart()
        SoundStart(m_oBuzzer, My.Resources.Buzzer)
    End Sub

    Public Sub BuzzerStop()
        SoundStop(m_oBuzzer)
    End Sub

    Public Sub HornStart()
        SoundStart(m_oHorn, My.Resources.Horn)
    End Sub

    Public Sub HornStop()
        SoundStop(m_oHorn)
    End Sub

    ''' <summary>
    ''' Plays the sound over and over until SoundStop sets its Tag False. Mono's PlayLooping
    ''' plays only once, so each pass is played here with the sound given afresh. A held key
    ''' repeats KeyDown, so a sound already playing is left alone.
    ''' </summary>
    Private Sub SoundStart(ByRef oPlayer As Media.SoundPlayer, ByVal bytSound() As Byte)
        If Not oPlayer Is Nothing Then Exit Sub
        Dim oSound As New Media.SoundPlayer
        oSound.Tag = True
        oPlayer = oSound
        Dim oThread As New Threading.Thread( _
            Sub()
                Do While CBool(oSound.Tag)
                    oSound.Stream = New IO.MemoryStream(bytSound)
                    oSound.PlaySync()
                Loop
            End Sub)
        oThread.IsBackground = True
        oThread.Start()
    End Sub

    ''' <summary>
    ''' Ends the loop of SoundStart and stops the pass playing.
    ''' </summary>
    Private Sub SoundStop(ByRef oPlayer As Media.SoundPlayer)
        If oPlayer Is Nothing Then Exit Sub
        oPlayer.Tag = False
        oPlayer.Stop()
        oPlayer = Nothing
    End Sub

#End Region

#Region "Keys"

    ''' <summary>
    ''' The scoreboard's keys, and every key but F11 pressed on the controller.
    ''' </summary>
    Public Sub frmScoreboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right
                MoveHighlight(e.KeyCode = Keys.Right)
            Case Keys.Up
                ChangeElement(1)
            Case Keys.Down
                ChangeElement(-1)
            Case Keys.B
                BuzzerStart()
            Case Keys.H
                HornStart()
            Case Keys.F11
                m_oWindowState.FlipFullScreen()
        End Select
    End Sub

    Public Sub frmScoreboard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.B
                BuzzerStop()
            Case Keys.H
                HornStop()
        End Select
    End Sub

    ''' <summary>
    ''' Moves the controller's highlight to the previous or next LED element, in tab order.
    ''' </summary>
    Private Sub MoveHighlight(ByVal bNext As Boolean)
        Dim oElements As List(Of Control) = frmController.Controls.OfType(Of GALRARIX.LED.LEDBase)() _
            .OrderBy(Function(oElement) oElement.TabIndex).Cast(Of Control)().ToList()
        Dim i As Integer = oElements.IndexOf(frmController.MyHighlight.Selected)
        If i < 0 And Not bNext Then i = 0
        i = (i + If(bNext, 1, oElements.Count - 1)) Mod oElements.Count
        oElements(i).Focus()
        frmController.MyHighlight.SelectedElement(oElements(i), False)
    End Sub

    ''' <summary>
    ''' Raises or lowers the highlighted element by the step: a number by one, a clock by one
    ''' second.
    ''' </summary>
    Private Sub ChangeElement(ByVal iStep As Integer)
        Dim oSelected As Control = frmController.MyHighlight.Selected
        If oSelected Is Nothing Then Exit Sub
        Dim sName As String = oSelected.Name

        If sName = ledtPeriodTime.Name Then
            hPeriodTime.Time += TimeSpan.FromSeconds(iStep)
        ElseIf sName.Contains("Penalty") Then
            Dim oList As List(Of Penalty) = PenaltyList(sName.Contains("Home"))
            Dim iIndex As Integer = CInt(sName.Substring(sName.Length - 1)) - 1
            If iIndex >= oList.Count Then Exit Sub
            If TypeOf oSelected Is GALRARIX.LED.LEDNumber Then
                oList(iIndex).Player = Math.Max(0, Math.Min(99, oList(iIndex).Player + iStep))
            ElseIf (oList(iIndex).Time + TimeSpan.FromSeconds(iStep)).TotalMinutes < 10 Then
                oList(iIndex).Time += TimeSpan.FromSeconds(iStep)
            End If
            ShowPenalties()
        Else
            Dim oLED As GALRARIX.LED.LEDNumber = CType(Me.Controls(sName), GALRARIX.LED.LEDNumber)
            SetNumber(oLED, oLED.Value + iStep)
        End If
    End Sub

#End Region

#Region "Window"

    Private Sub frmScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'If not loaded yet then quit
        If Not IsNothing(m_oStretch) Then
            m_oCover.Cover()
            m_oStretch.StretchProps(Nothing)
            m_oCover.Uncover()

            If Not IsNothing(tasTeamNames) Then
                tasTeamNames.RefreshFont()
                tasPlayerPenalty.RefreshFont()
                tasPeriod.RefreshFont()
            End If
        End If
    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        GALRARIX.Common.CommonFunctions.ScaleShapes(ShapeContainer1, factor, specified)
        MyBase.ScaleControl(factor, specified)
    End Sub

    ''' <summary>
    ''' Called as the controller closes: asks to confirm, then closes this window too, which
    ''' ends the program. No cancels the controller's close.
    ''' </summary>
    Public Sub CloseScoreboard(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not AskYesNo("Exit Lacrosse Scoreboard Pro?") Then
            e.Cancel = True
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub frmScoreboard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not m_oWindowState Is Nothing Then
            m_oWindowState.Save()
        End If
    End Sub

#End Region

#Region "Options"

    Public Sub ShowOptions()
        Using oOptions As New frmOptions
            If oOptions.ShowDialog(frmController) = DialogResult.OK Then
                ApplySettings()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows the team names and the logos of the options on both windows.
    ''' </summary>
    Private Sub ApplySettings()
        ShowText(lblTeamNameHome.Name, My.Settings.TeamNameHome)
        ShowText(lblTeamNameVisitor.Name, My.Settings.TeamNameVisitor)
        ShowImage(picTeamLogoHome.Name, My.Settings.TeamLogoHome)
        ShowImage(picTeamLogoVisitor.Name, My.Settings.TeamLogoVisitor)
        ShowImage(picScoreboardLogo.Name, My.Settings.ScoreboardLogo)
    End Sub

    ''' <summary>
    ''' Shows the image file in the picture box of that name on both windows; no file, or one
    ''' that is no image, shows none. The file is read whole, so it is not kept open.
    ''' </summary>
    Private Sub ShowImage(ByVal sName As String, ByVal sPath As String)
        Dim oImage As Image = Nothing
        If IO.File.Exists(sPath) Then
            Try
                oImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(sPath)))
            Catch ex As ArgumentException
            End Try
        End If
        CType(Me.Controls(sName), PictureBox).Image = oImage
        CType(frmController.Controls(sName), PictureBox).Image = oImage
    End Sub

#End Region

End Class
