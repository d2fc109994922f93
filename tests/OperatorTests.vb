Imports System.Reflection
Imports Lacrosse_Scoreboard_Pro
Imports Lacrosse_Scoreboard_Pro.GALRARIX.LED

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test for each of the operator's tasks, each started from the controller as the program
''' joins the two windows: the scoreboard is shown as the program's main form and shows the
''' controller.
''' </summary>
Public Class OperatorTests
    Implements IDisposable

    ''' <summary>
    ''' Collects every text the program passes to frmScoreboard.Tell in place of a message box, so
    ''' tests can count or read them without a window blocking the run.
    ''' </summary>
    Private ReadOnly m_sMessages As New List(Of String)
    ''' <summary>
    ''' The reply given to every yes/no question; tests set it to False to check the path where the
    ''' operator declines.
    ''' </summary>
    Private m_bAnswer As Boolean = True

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts here with fresh forms.
    ''' Settings are set so no saved window place is restored, the period lasts 15 minutes (the
    ''' "15:00" the tests expect) and no logo is loaded. Board.Show and DoEvents let the
    ''' scoreboard's loading run, which shows the controller.
    ''' </summary>
    Public Sub New()
        ' Both dialog hooks are replaced before any form is made, so no question or message can
        ' open a modal box during a test.
        frmScoreboard.AskYesNo = Function(sQuestion) m_bAnswer
        frmScoreboard.Tell = Sub(sMessage) m_sMessages.Add(sMessage)
        Settings.SaveWindowPositions = False
        Settings.PeriodLength = TimeSpan.FromMinutes(15)
        Settings.TeamLogoHome = ""
        Board.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Setting a My.Forms default instance to Nothing disposes that form, so the next reading of
    ''' Board or Ctl creates a new one. The test at WindowPositions_ calls this directly to mimic a
    ''' restart.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Lacrosse_Scoreboard_Pro.My.MyProject.Forms.frmController = Nothing
        Lacrosse_Scoreboard_Pro.My.MyProject.Forms.frmScoreboard = Nothing
    End Sub

    ''' <summary>
    ''' Read from My.Forms on each use, never cached, so it follows a new instance after Dispose or
    ''' after the form is closed.
    ''' </summary>
    Private ReadOnly Property Board() As frmScoreboard
        Get
            Return Lacrosse_Scoreboard_Pro.My.MyProject.Forms.frmScoreboard
        End Get
    End Property

    Private ReadOnly Property Ctl() As frmController
        Get
            Return Lacrosse_Scoreboard_Pro.My.MyProject.Forms.frmController
        End Get
    End Property

    ''' <summary>
    ''' The same settings object the program reads, so values written here take effect in the forms
    ''' made afterwards.
    ''' </summary>
    Private ReadOnly Property Settings() As Lacrosse_Scoreboard_Pro.My.MySettings
        Get
            Return Lacrosse_Scoreboard_Pro.My.MySettings.Default
        End Get
    End Property

    ''' <summary>The element's text on the scoreboard, after checking the controller shows the same.</summary>
    Private Function Shown(ByVal sName As String) As String
        ' Controls(sName) searches only the form's direct children, so each element checked must
        ' sit on the form itself. The assertion also fails the test when the two windows disagree.
        Assert.Equal(Board.Controls(sName).Text, Ctl.Controls(sName).Text)
        Return Board.Controls(sName).Text
    End Function

    ''' <summary>Raises a protected On... method of a control, as Windows would.</summary>
    Private Shared Sub Raise(ByVal oControl As Control, ByVal sMethod As String, ByVal oArgs As EventArgs)
        ' The method is looked up on Control, but Invoke dispatches virtually, so a form's or
        ' control's override of that On... method is the one that runs.
        GetType(Control).GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oControl, {oArgs})
    End Sub

    ''' <summary>
    ''' Down then up, as one keystroke, sent straight to the form's handlers whatever control has
    ''' the focus.
    ''' </summary>
    Private Shared Sub Press(ByVal oForm As Form, ByVal eKey As Keys)
        Raise(oForm, "OnKeyDown", New KeyEventArgs(eKey))
        Raise(oForm, "OnKeyUp", New KeyEventArgs(eKey))
    End Sub

    ''' <summary>
    ''' Opens the editor with the team's New button, fills player and time, then saves. With an
    ''' empty or non-numeric player the save is expected to add nothing (see
    ''' Penalties_SaveWithoutAPlayerNumber...).
    ''' </summary>
    Private Sub AddPenalty(ByVal oNewButton As Button, ByVal sPlayer As String, ByVal iSeconds As Integer)
        oNewButton.PerformClick()
        Ctl.txtPenaltyEditPlayer.Text = sPlayer
        Ctl.tsPenaltyEditTime.Time = TimeSpan.FromSeconds(iSeconds)
        Ctl.btnPenaltyEditSave.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ShowsBothWindowsWithANewGame()
        Assert.True(Ctl.Visible)
        Assert.Equal("0", Shown("lednScoreHome"))
        Assert.Equal("0", Shown("lednScoreVisitor"))
        Assert.Equal("1", Shown("lednPeriod"))
        Assert.Equal("15:00", Shown("ledtPeriodTime"))
        Assert.Equal("", Shown("lednPenaltyPlayerHome1"))
        Assert.Equal("", Shown("ledtPenaltyTimeVisitor2"))
        Assert.Equal(Settings.TeamNameHome, Shown("lblTeamNameHome"))
        Assert.False(Board.lblTimeout.Visible)
    End Sub

    <Fact>
    Public Sub Score_ChangesBothWindowsWithinTheLEDsRange()
        ' From 2, three presses of Minus1 are expected to stop at 0, and 100 presses of Plus1 to
        ' stop at 99, with Minus1 still working from that cap.
        Ctl.btnScoreHomePlus1.PerformClick()
        Ctl.btnScoreHomePlus1.PerformClick()
        Assert.Equal("2", Shown("lednScoreHome"))
        For i As Integer = 1 To 3
            Ctl.btnScoreHomeMinus1.PerformClick()
        Next
        Assert.Equal("0", Shown("lednScoreHome"))
        For i As Integer = 1 To 100
            Ctl.btnScoreVisitorPlus1.PerformClick()
        Next
        Assert.Equal("99", Shown("lednScoreVisitor"))
        Ctl.btnScoreVisitorMinus1.PerformClick()
        Assert.Equal("98", Shown("lednScoreVisitor"))
    End Sub

    <Fact>
    Public Sub Period_ChangesBothWindowsWithinTheLEDsRange()
        ' The period is expected to stay within 0 to 9.
        Ctl.btnPeriodPlus1.PerformClick()
        Assert.Equal("2", Shown("lednPeriod"))
        For i As Integer = 1 To 10
            Ctl.btnPeriodPlus1.PerformClick()
        Next
        Assert.Equal("9", Shown("lednPeriod"))
        For i As Integer = 1 To 10
            Ctl.btnPeriodMinus1.PerformClick()
        Next
        Assert.Equal("0", Shown("lednPeriod"))
    End Sub

    <Fact>
    Public Sub PeriodClock_SetRunsDownToZeroAndResets()
        ' 70.5 seconds shows as 1:10: the half second is cut, as LEDTime does.
        Ctl.tsPeriodTime.Time = TimeSpan.FromSeconds(70.5)
        Ctl.btnSetTime.PerformClick()
        Assert.Equal("1:10", Shown("ledtPeriodTime"))

        AddPenalty(Ctl.btnNewPenaltyHome, "7", 60)
        Ctl.btnStartStopPeriodClock.PerformClick()
        ' AdvanceClocks moves the running clocks by the given span at once, without waiting real
        ' time. The penalty staying at 1:00 shows that this button runs the period clock alone.
        Board.AdvanceClocks(TimeSpan.FromSeconds(5))
        Assert.Equal("1:05", Shown("ledtPeriodTime"))
        Assert.Equal("1:00", Shown("ledtPenaltyTimeHome1"))

        ' Two minutes past 1:05 is expected to end at 0:00 with the clock stopped, and a start
        ' press at zero must not restart it.
        Board.AdvanceClocks(TimeSpan.FromMinutes(2))
        Assert.Equal("0:00", Shown("ledtPeriodTime"))
        Assert.False(Board.hPeriodTime.Running)
        Ctl.btnStartStopPeriodClock.PerformClick()
        Assert.False(Board.hPeriodTime.Running)

        Ctl.btnResetClock.PerformClick()
        Assert.Equal("15:00", Shown("ledtPeriodTime"))
        ' Two presses start and stop the clock, so five seconds later it still reads the period
        ' length.
        Ctl.btnStartStopPeriodClock.PerformClick()
        Ctl.btnStartStopPeriodClock.PerformClick()
        Board.AdvanceClocks(TimeSpan.FromSeconds(5))
        Assert.Equal("15:00", Shown("ledtPeriodTime"))
    End Sub

    <Fact>
    Public Sub AllClocks_StartAndStopThePeriodAndPenaltyClocksTogether()
        AddPenalty(Ctl.btnNewPenaltyVisitor, "12", 90)
        Ctl.btnStartStopAllClocks.PerformClick()
        Board.AdvanceClocks(TimeSpan.FromSeconds(30))
        Assert.Equal("14:30", Shown("ledtPeriodTime"))
        Assert.Equal("1:00", Shown("ledtPenaltyTimeVisitor1"))

        Ctl.btnStartStopAllClocks.PerformClick()
        Board.AdvanceClocks(TimeSpan.FromSeconds(30))
        Assert.Equal("14:30", Shown("ledtPeriodTime"))
        Assert.Equal("1:00", Shown("ledtPenaltyTimeVisitor1"))

        ' The penalty clocks stop when the period clock runs out.
        Ctl.tsPeriodTime.Time = TimeSpan.FromSeconds(20)
        Ctl.btnSetTime.PerformClick()
        Ctl.btnStartStopAllClocks.PerformClick()
        ' Two steps of 20 s: the first runs the period to 0:00 and the penalty from 1:00 to 0:40;
        ' the second checks that both then stay still.
        Board.AdvanceClocks(TimeSpan.FromSeconds(20))
        Board.AdvanceClocks(TimeSpan.FromSeconds(20))
        Assert.Equal("0:00", Shown("ledtPeriodTime"))
        Assert.Equal("0:40", Shown("ledtPenaltyTimeVisitor1"))
    End Sub

    <Fact>
    Public Sub Penalties_AddEditDeleteAndRunOut()
        ' Three penalties of 60, 120 and 30 s; the list keeps entry order and the display's two
        ' slots show its first two rows.
        AddPenalty(Ctl.btnNewPenaltyHome, "7", 60)
        AddPenalty(Ctl.btnNewPenaltyHome, "11", 120)
        AddPenalty(Ctl.btnNewPenaltyHome, "23", 30)
        Assert.Equal(3, Ctl.dgvPenaltyListHome.Rows.Count)
        Assert.Equal("11", Ctl.dgvPenaltyListHome.Rows(1).Cells(0).Value.ToString())
        Assert.Equal("2:00", Ctl.dgvPenaltyListHome.Rows(1).Cells(1).Value.ToString())
        Assert.Equal("7", Shown("lednPenaltyPlayerHome1"))
        Assert.Equal("2:00", Shown("ledtPenaltyTimeHome2"))
        Assert.Equal("", Shown("lednPenaltyPlayerVisitor1"))

        ' Edit the second row, then delete the first.
        Ctl.dgvPenaltyListHome.CurrentCell = Ctl.dgvPenaltyListHome.Rows(1).Cells(0)
        Ctl.btnEditPenaltyHome.PerformClick()
        Assert.Equal("11", Ctl.txtPenaltyEditPlayer.Text)
        Ctl.txtPenaltyEditPlayer.Text = "12"
        Ctl.btnPenaltyEditSave.PerformClick()
        Assert.Equal("12", Shown("lednPenaltyPlayerHome2"))
        Ctl.dgvPenaltyListHome.CurrentCell = Ctl.dgvPenaltyListHome.Rows(0).Cells(0)
        ' Deleting row 0 moves the others up: player 12 goes to slot 1 and 23, third until now, to
        ' slot 2.
        Ctl.btnDeletePenaltyHome.PerformClick()
        Assert.Equal("12", Shown("lednPenaltyPlayerHome1"))
        Assert.Equal("23", Shown("lednPenaltyPlayerHome2"))

        ' Only the two on the display run; one that reaches 0:00 leaves the list.
        Ctl.btnStartStopAllClocks.PerformClick()
        ' In 40 s player 12 goes from 2:00 to 1:20, and player 23, with 30 s, reaches 0:00 and is
        ' removed, leaving one row and slot 2 blank.
        Board.AdvanceClocks(TimeSpan.FromSeconds(40))
        Assert.Equal(1, Ctl.dgvPenaltyListHome.Rows.Count)
        Assert.Equal("1:20", Shown("ledtPenaltyTimeHome1"))
        Assert.Equal("", Shown("ledtPenaltyTimeHome2"))

        ' Save writes back the penalty being edited after one before it ran out.
        AddPenalty(Ctl.btnNewPenaltyHome, "5", 120)
        Ctl.dgvPenaltyListHome.CurrentCell = Ctl.dgvPenaltyListHome.Rows(1).Cells(0)
        Ctl.btnEditPenaltyHome.PerformClick()
        ' The 80 s run player 12 out exactly (1:20), so the penalty being edited moves from row 1
        ' to row 0 while the editor still holds 5 and 2:00. The expected 2:00 in slot 1 shows the
        ' save writes the editor's time back to that penalty in its new row.
        Board.AdvanceClocks(TimeSpan.FromSeconds(80))
        Ctl.btnPenaltyEditSave.PerformClick()
        Assert.Equal(1, Ctl.dgvPenaltyListHome.Rows.Count)
        Assert.Equal("5", Shown("lednPenaltyPlayerHome1"))
        Assert.Equal("2:00", Shown("ledtPenaltyTimeHome1"))
    End Sub

    <Fact>
    Public Sub Penalties_SaveWithoutAPlayerNumberTellsAndAddsNothing()
        AddPenalty(Ctl.btnNewPenaltyVisitor, "", 60)
        AddPenalty(Ctl.btnNewPenaltyVisitor, "a", 60)
        Assert.Equal(0, Ctl.dgvPenaltyListVisitor.Rows.Count)
        ' One message for each rejected save: an empty player and a non-numeric one.
        Assert.Equal(2, m_sMessages.Count)
    End Sub

    <Fact>
    Public Sub Timeout_StopsAllClocksAndShowsTO()
        Ctl.btnStartStopAllClocks.PerformClick()
        ' A timeout is expected to stop both the period clock and the penalty clocks, and a second
        ' press hides TO on both windows.
        Ctl.btnTimeOut.PerformClick()
        Assert.False(Board.hPeriodTime.Running)
        Assert.False(Board.m_bPenaltyClocksRunning)
        Assert.True(Board.lblTimeout.Visible)
        Assert.True(Ctl.lblTimeout.Visible)
        Ctl.btnTimeOut.PerformClick()
        Assert.False(Board.lblTimeout.Visible)
        Assert.False(Ctl.lblTimeout.Visible)
    End Sub

    <Fact>
    Public Sub GameClock_SwitchesTheScoreboardToTheTimeOfDayAndBack()
        Ctl.btnGameClock.PerformClick()
        ' Shown is not used here: the two windows are expected to differ, the scoreboard showing
        ' the time of day and the controller the period time.
        Assert.Equal(Now.ToString("H:mm"), Board.ledtPeriodTime.Text)
        Assert.Equal("15:00", Ctl.ledtPeriodTime.Text)
        Ctl.btnGameClock.PerformClick()
        Assert.Equal("15:00", Shown("ledtPeriodTime"))
    End Sub

    <Fact>
    Public Sub NewGame_ResetsOnlyWhenConfirmed()
        Ctl.btnScoreHomePlus1.PerformClick()
        AddPenalty(Ctl.btnNewPenaltyHome, "7", 60)
        Ctl.btnTimeOut.PerformClick()
        m_bAnswer = False
        ' Declined, the score stays 1; confirmed, the score, the penalty list and the timeout
        ' label are all cleared.
        Ctl.btnNewGame.PerformClick()
        Assert.Equal("1", Shown("lednScoreHome"))
        m_bAnswer = True
        Ctl.btnNewGame.PerformClick()
        Assert.Equal("0", Shown("lednScoreHome"))
        Assert.Equal(0, Ctl.dgvPenaltyListHome.Rows.Count)
        Assert.False(Ctl.lblTimeout.Visible)
    End Sub

    <Fact>
    Public Sub BuzzerAndHorn_SoundWhileHeld()
        ' The buzzer is held with the mouse on its button and the horn with the H key on the
        ' controller; each field is expected to be set only while held.
        Raise(Ctl.btnBuzzer, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.NotNull(Board.m_oBuzzer)
        Raise(Ctl.btnBuzzer, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Null(Board.m_oBuzzer)
        Raise(Ctl, "OnKeyDown", New KeyEventArgs(Keys.H))
        Assert.NotNull(Board.m_oHorn)
        Raise(Ctl, "OnKeyUp", New KeyEventArgs(Keys.H))
        Assert.Null(Board.m_oHorn)
    End Sub

    <Fact>
    Public Sub Help_ShowsTheKeyboardShortcuts()
        Ctl.btnHelp.PerformClick()
        ' Single fails the test unless help produced exactly one message.
        Assert.Contains("F11", m_sMessages.Single())
    End Sub

    ''' <summary>Runs the Options dialog, filling it in and pressing the button while it is open.</summary>
    Private Sub RunOptions(ByVal sHomeName As String, ByVal bOK As Boolean)
        ' btnOptions opens the dialog modally, so PerformClick returns only after the dialog
        ' closes. This timer ticks in the dialog's own message loop, polling every 50 ms until the
        ' dialog is open.
        Dim tmrAnswer As New Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick, _
            Sub()
                Dim oOptions As frmOptions = Application.OpenForms.OfType(Of frmOptions)().FirstOrDefault()
                If oOptions Is Nothing Then Exit Sub
                ' Stopped first, so the dialog is filled and answered only once even if a later
                ' tick is already queued.
                tmrAnswer.Stop()
                oOptions.txtTeamNameHome.Text = sHomeName
                oOptions.tsPeriodLength.Time = TimeSpan.FromMinutes(12)
                If bOK Then oOptions.btnOK.PerformClick() Else oOptions.btnCancel.PerformClick()
            End Sub
        tmrAnswer.Start()
        Ctl.btnOptions.PerformClick()
        ' Reached only after the dialog has closed.
        tmrAnswer.Dispose()
    End Sub

    <Fact>
    Public Sub Options_OKAppliesAndKeepsCancelChangesNothing()
        Dim sName As String = Settings.TeamNameHome
        RunOptions("Wolves " & sName, False)
        Assert.Equal(sName, Shown("lblTeamNameHome"))
        Assert.Equal(sName, Settings.TeamNameHome)

        ' A logo file that is no image shows none.
        Dim sLogo As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(sLogo, "no image")
        Settings.TeamLogoHome = sLogo
        RunOptions("Wolves", True)
        ' A text file given as the logo is expected to leave no image. It is deleted only after
        ' the dialog has closed.
        IO.File.Delete(sLogo)
        Assert.Null(Board.picTeamLogoHome.Image)
        Assert.Equal("Wolves", Shown("lblTeamNameHome"))
        ' Reload re-reads the stored settings, so "Wolves" after it shows that OK saved the
        ' options, not only applied them. The new 12-minute period appears on the clock only after
        ' a reset.
        Settings.Reload()
        Assert.Equal("Wolves", Settings.TeamNameHome)
        Ctl.btnResetClock.PerformClick()
        Assert.Equal("12:00", Shown("ledtPeriodTime"))
    End Sub

    <Fact>
    Public Sub Keys_MoveTheHighlightAndChangeTheElement()
        ' From no selection, Right is expected to pick the period time first. Down lowers it by
        ' one second, from 15:00 to 14:59.
        Ctl.MyHighlight.SelectNothing()
        Press(Ctl, Keys.Right)
        Assert.Same(Ctl.ledtPeriodTime, Ctl.MyHighlight.Selected)
        Press(Ctl, Keys.Down)
        Assert.Equal("14:59", Shown("ledtPeriodTime"))
        ' Keys pressed on the scoreboard move the controller's highlight as well.
        Press(Board, Keys.Right)
        Assert.Same(Ctl.lednScoreHome, Ctl.MyHighlight.Selected)
        Press(Board, Keys.Up)
        Assert.Equal("1", Shown("lednScoreHome"))
        ' From the home score, two presses of Left pass the period time and go round to the last
        ' element, the second visitor penalty time.
        Press(Ctl, Keys.Left)
        Press(Ctl, Keys.Left)
        Assert.Same(Ctl.ledtPenaltyTimeVisitor2, Ctl.MyHighlight.Selected)
    End Sub

    <Fact>
    Public Sub Highlight_FramesAFocusedLEDAndClearsOnAButton()
        ' Focus can move only on an active form; DoEvents lets any queued focus handling run
        ' before each check.
        Ctl.Activate()
        Ctl.lednPeriod.Focus()
        Application.DoEvents()
        Assert.Same(Ctl.lednPeriod, Ctl.MyHighlight.Selected)
        Assert.True(Ctl.MyHighlight.Visible)
        Ctl.btnExit.Focus()
        Application.DoEvents()
        Assert.Null(Ctl.MyHighlight.Selected)

        ' A penalty list clears it too, so its arrow keys change no element.
        Ctl.lednPeriod.Focus()
        Ctl.dgvPenaltyListHome.Focus()
        Application.DoEvents()
        ' With the penalty list focused, Up is expected to leave the period at 1.
        Press(Ctl, Keys.Up)
        Assert.Equal("1", Shown("lednPeriod"))
    End Sub

    <Fact>
    Public Sub FullScreen_F11FlipsTheControllerAndTheScoreboard()
        Dim oBounds As Rectangle = Ctl.Bounds
        Press(Ctl, Keys.F11)
        ' F11 on the controller fills only its own screen. The NotEqual check holds only while the
        ' scoreboard starts smaller than its screen.
        Assert.Equal(Screen.FromControl(Ctl).Bounds, Ctl.Bounds)
        Assert.NotEqual(Screen.FromControl(Board).Bounds, Board.Bounds)
        Press(Ctl, Keys.F11)
        Assert.Equal(oBounds, Ctl.Bounds)
        Press(Board, Keys.F11)
        Assert.Equal(Screen.FromControl(Board).Bounds, Board.Bounds)
    End Sub

    <Fact>
    Public Sub Resize_StretchesTheControlsAndKeepsNamesFitting()
        Dim iWidth As Integer = Board.lednScoreHome.Width
        ' Integer division gives the 5/4 size. The expected width allows 2 pixels either way for
        ' rounding in the stretch.
        Board.ClientSize = New Size(Board.ClientSize.Width * 5 \ 4, Board.ClientSize.Height * 5 \ 4)
        Application.DoEvents()
        Assert.InRange(Board.lednScoreHome.Width, iWidth * 5 \ 4 - 2, iWidth * 5 \ 4 + 2)
        Board.lblTeamNameHome.Text = "A much longer home team name"
        ' Checked right after the text changes, with no DoEvents, so the font is expected to be
        ' refitted at once.
        Assert.True(TextRenderer.MeasureText(Board.lblTeamNameHome.Text, Board.lblTeamNameHome.Font).Width <= Board.lblTeamNameHome.Width)
    End Sub

    <Fact>
    Public Sub WindowPositions_AreSavedOnExitAndRestoredAtTheNextStart()
        Settings.SaveWindowPositions = True
        Ctl.Bounds = New Rectangle(40, 50, 700, 400)
        ' Closing the controller is expected to save its place. Dispose then drops both forms, and
        ' Board.Show builds a new scoreboard that shows a new controller, as at a restart.
        Ctl.Close()
        Dispose()
        Board.Show()
        Application.DoEvents()
        Assert.Equal(New Rectangle(40, 50, 700, 400), Ctl.Bounds)
    End Sub

    <Fact>
    Public Sub Exit_ClosesBothWindowsOnlyWhenConfirmed()
        m_bAnswer = False
        Ctl.btnExit.PerformClick()
        Assert.True(Ctl.Visible)
        Assert.True(Board.Visible)
        m_bAnswer = True
        ' Kept in locals because, once the forms are closed, reading Board or Ctl through My.Forms
        ' would make new ones.
        Dim oBoard As Form = Board, oController As frmController = Ctl
        oController.btnExit.PerformClick()
        Assert.False(oBoard.Visible)
        Assert.False(oController.Visible)
    End Sub

End Class
