' Acts as the operator's control panel for the scoreboard: the buttons, mouse, key and close
' events here are forwarded to matching methods on frmScoreboard, so the scoreboard form holds the
' game logic and this form only routes input to it. Load builds the Stretch, WindowState and
' TextAutoSize helpers, and SizeChanged does nothing until Load has created the stretch helper.
' Keyboard input passes through two stages: PreviewKeyDown marks arrow keys as input keys so they
' reach KeyDown, which keeps Left and Right inside text fields, handles F11 itself and passes the
' remaining keys to the scoreboard. Focus entering a button, grid or input field clears the
' highlight, while focus entering an LED element highlights that element.
Partial Friend Class frmController

    ''' <summary>
    ''' Passed to WindowState together with the application name, so that this form's saved position
    ''' is kept under its own name.
    ''' </summary>
    Private Const cWindowName As String = "Control"

    Private m_oWindowState As GALRARIX.Common.WindowState
    Private m_oStretch As GALRARIX.Common.Stretch
    ''' <summary>
    ''' Created with the form as its owner at field initialisation; SizeChanged wraps the stretch
    ''' step between Cover and Uncover on it.
    ''' </summary>
    Private m_oCover As New GALRARIX.Common.RedrawCover(Me)

    Private m_iListViewColsHome() As Integer
    Private m_iListViewColsVisitor() As Integer

    'True when moving or stretching, this enables us to ignore form resize events, otherwise loops occur
    Private m_Stretching As Boolean

    ''' <summary>
    ''' Assigned in Load after the window state is restored; SizeChanged tests only tasTeamNames for
    ''' Nothing before refreshing all three, which relies on Load creating them together.
    ''' </summary>
    Private tasTeamNames As GALRARIX.Common.TextAutoSize
    Private tasPlayerPenalty As GALRARIX.Common.TextAutoSize
    Private tasPeriod As GALRARIX.Common.TextAutoSize


#Region "Scoreboard Controls"

    Private Sub btnStartStopPeriodClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStopPeriodClock.Click
        frmScoreboard.PeriodClockStartStop()
    End Sub

    Private Sub btnResetClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetClock.Click
        frmScoreboard.PeriodClockReset()
    End Sub

    Private Sub btnSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTime.Click
        ' Copies the time picked in the tsPeriodTime selector straight onto the scoreboard's
        ' period timer, without starting or stopping it.
        frmScoreboard.hPeriodTime.Time = tsPeriodTime.Time
    End Sub

    Private Sub btnScoreHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomePlus1.Click
        frmScoreboard.ScoreHomePlus1()
    End Sub

    Private Sub btnPeriodPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodPlus1.Click
        frmScoreboard.PeriodPlus1()
    End Sub

    Private Sub btnPeriodMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodMinus1.Click
        frmScoreboard.PeriodMinus1()
    End Sub

    Private Sub btnScoreVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorPlus1.Click
        frmScoreboard.ScoreVisitorPlus1()
    End Sub

    Private Sub frmController_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' WindowState is only created in Load, so a close that happens before Load has run would
        ' otherwise dereference Nothing.
        If Not m_oWindowState Is Nothing Then
            m_oWindowState.Save()
        End If
    End Sub

    ''' <summary>
    ''' The buzzer runs only while the button is held: MouseDown starts it and the matching MouseUp
    ''' handler stops it, and the horn below works the same way.
    ''' </summary>
    Private Sub btnBuzzer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseDown
        frmScoreboard.BuzzerStart()
    End Sub

    Private Sub btnBuzzer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseUp
        frmScoreboard.BuzzerStop()
    End Sub

    Private Sub btnHorn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHorn.MouseDown
        frmScoreboard.HornStart()
    End Sub

    Private Sub btnHorn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHorn.MouseUp
        frmScoreboard.HornStop()
    End Sub

    Private Sub frmController_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hands the closing event arguments to the scoreboard, which can then act on the close or
        ' cancel it through them.
        frmScoreboard.CloseScoreboard(e)
    End Sub

    Private Sub frmController_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This first Select only filters: Left or Right while a text box or TimeSelect has focus
        ' exits early, so the caret moves inside the field and the key is not sent to the
        ' scoreboard; every other key falls through.
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right
                If ActiveControlIsInputField() Then
                    Exit Sub
                End If

            Case Else    'Do nothing

        End Select

        Select Case e.KeyCode
            Case Keys.F11
                ' F11 is handled here and not forwarded: it toggles full screen and clears any
                ' highlighted element.
                m_oWindowState.FlipFullScreen()
                MyHighlight.SelectedElement(Nothing, False)

            Case Else
                ' All other keys, including Left and Right when no input field has focus, go to
                ' the scoreboard's own KeyDown handler with the original sender.
                frmScoreboard.frmScoreboard_KeyDown(sender, e)
        End Select
    End Sub

    'Returns true if the active control is a textbox or a timeselect, and therefore can accept left/right arrow keys
    Private Function ActiveControlIsInputField() As Boolean
        Dim oActive As Object = Me.ActiveControl
        If TypeOf oActive Is TextBox Then Return True
        If TypeOf oActive Is GALRARIX.Options.TimeSelect Then Return True
        Return False
    End Function

    Private Sub frmController_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Key releases are forwarded without the input-field filter, so a Left or Right kept
        ' inside a text box still sends its KeyUp to the scoreboard.
        frmScoreboard.frmScoreboard_KeyUp(sender, e)
    End Sub

#End Region

#Region "Control Cascade Properties"

    Private Sub frmController_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stretch records the controls' current properties here, and StretchProps later rescales
        ' from this record, so this must happen before any resize is handled.
        m_oStretch = New GALRARIX.Common.Stretch(Me, Nothing)
        m_oStretch.RecordProps()

        m_oWindowState = New GALRARIX.Common.WindowState("Lacrosse Scoreboard Pro", cWindowName, Me)
        ' The saved state is restored only when SaveWindowState() returns True; a restore that
        ' resizes the form raises SizeChanged while the stretch helper already exists but the
        ' TextAutoSize helpers below are still Nothing, which is why SizeChanged checks them
        ' separately.
        If SaveWindowState() Then m_oWindowState.Load()

        ' Labels are grouped one helper per set: both team names, the four penalty player and time
        ' labels, and the period label alone.
        tasTeamNames = New GALRARIX.Common.TextAutoSize(False, lblTeamNameHome, lblTeamNameVisitor)
        tasPlayerPenalty = New GALRARIX.Common.TextAutoSize(False, lblPenaltyPlayerHome, lblPenaltyPlayerVisitor, lblPenaltyTimeHome, lblPenaltyTimeVisitor)
        tasPeriod = New GALRARIX.Common.TextAutoSize(False, lblPeriod)
    End Sub

    Private Sub frmController_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'If not loaded yet then quit
        If Not IsNothing(m_oStretch) Then
            m_oCover.Cover()

            ' Rescales the controls from the properties recorded in Load.
            m_oStretch.StretchProps(Nothing)

            'Redraw controls that don't refresh themselves correctly
            m_oCover.Uncover()

            MyHighlight.SelectedElement(Nothing, False)

            'Changing the size of the form messes up the font properties of the autosize styled labels.
            'This refreshes them.
            If Not IsNothing(tasTeamNames) Then
                tasTeamNames.RefreshFont()
                tasPlayerPenalty.RefreshFont()
                tasPeriod.RefreshFont()
            End If
        End If
    End Sub


#End Region


#Region "Manual Scoreboard Button Code"


    Private Sub btnStartStopAllClocks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartStopAllClocks.Click
        frmScoreboard.AllClocksStartStop()
    End Sub


#End Region

#Region "Highlighting"

    ''' <summary>
    ''' Clicking the inner shape calls SelectedElement with True, unlike the resize and F11 paths,
    ''' which pass False.
    ''' </summary>
    Private Sub shpInner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shpInner.Click
        MyHighlight.SelectedElement(Nothing, True)
    End Sub

    Private Sub btnScoreHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomeMinus1.Click
        frmScoreboard.ScoreHomeMinus1()
    End Sub

    Private Sub btnScoreVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorMinus1.Click
        frmScoreboard.ScoreVisitorMinus1()
    End Sub

    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, btnHorn.PreviewKeyDown, _
            btnBuzzer.PreviewKeyDown, btnPenaltyEditSave.PreviewKeyDown, btnNewPenaltyVisitor.PreviewKeyDown, _
            btnStartStopAllClocks.PreviewKeyDown, btnNewPenaltyHome.PreviewKeyDown, btnExit.PreviewKeyDown, _
            shpOuter.PreviewKeyDown, btnPeriodMinus1.PreviewKeyDown, btnResetClock.PreviewKeyDown, _
            btnScoreHomeMinus1.PreviewKeyDown, btnEditPenaltyHome.PreviewKeyDown, btnStartStopPeriodClock.PreviewKeyDown, _
            btnDeletePenaltyHome.PreviewKeyDown, btnScoreVisitorPlus1.PreviewKeyDown, btnSetTime.PreviewKeyDown, _
            btnEditPenaltyVisitor.PreviewKeyDown, btnOptions.PreviewKeyDown, btnPeriodPlus1.PreviewKeyDown, _
            btnDeletePenaltyVisitor.PreviewKeyDown, btnScoreVisitorMinus1.PreviewKeyDown, btnScoreHomePlus1.PreviewKeyDown, ShapeContainer1.PreviewKeyDown, _
            btnTimeOut.PreviewKeyDown, btnHelp.PreviewKeyDown, shpInner.PreviewKeyDown
        ' Without this, WinForms treats arrow keys as focus-navigation keys and they do not raise
        ' KeyDown; the form and the listed controls are covered so arrows reach KeyDown whichever
        ' of them has focus.
        If e.KeyCode = Keys.Left Or _
                e.KeyCode = Keys.Right Or _
                e.KeyCode = Keys.Up Or _
                e.KeyCode = Keys.Down Then
            e.IsInputKey = True
        End If

    End Sub

    'This prevents items being selected when you press the tab key
    Private Sub HighlightNothing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            btnNewPenaltyVisitor.Enter, btnDeletePenaltyVisitor.Enter, btnStartStopAllClocks.Enter, _
            btnEditPenaltyHome.Enter, shpOuter.Enter, btnPeriodMinus1.Enter, btnDeletePenaltyHome.Enter, _
            btnResetClock.Enter, btnScoreHomeMinus1.Enter, btnStartStopPeriodClock.Enter, btnPeriodPlus1.Enter, _
            btnScoreVisitorPlus1.Enter, btnSetTime.Enter, btnEditPenaltyVisitor.Enter, btnOptions.Enter, _
            txtPenaltyEditPlayer.Enter, btnScoreVisitorMinus1.Enter, btnScoreHomePlus1.Enter, tsPeriodTime.Enter, _
            btnHorn.Enter, btnBuzzer.Enter, shpInner.Enter, tsPenaltyEditTime.Enter, btnExit.Enter, _
            btnPenaltyEditSave.Enter, ShapeContainer1.Enter, btnTimeOut.Enter, btnHelp.Enter, btnNewPenaltyHome.Enter, _
            dgvPenaltyListHome.Enter, dgvPenaltyListVisitor.Enter
        ' Text boxes, time selectors and both penalty grids are in this list too, so focusing them
        ' also clears the highlight.
        MyHighlight.SelectNothing()
    End Sub

    'Highlighting Elements
    Private Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            lednPeriod.Enter, lednScoreHome.Enter, lednScoreVisitor.Enter, ledtPeriodTime.Enter, _
            lednPenaltyPlayerHome2.Enter, lednPenaltyPlayerHome1.Enter, lednPenaltyPlayerVisitor2.Enter, lednPenaltyPlayerVisitor1.Enter, _
            ledtPenaltyTimeHome2.Enter, ledtPenaltyTimeHome1.Enter, ledtPenaltyTimeVisitor2.Enter, ledtPenaltyTimeVisitor1.Enter
        ' The LED control that received focus is passed as the sender, making it the highlighted
        ' element.
        MyHighlight.SelectedElement(sender, False)
    End Sub

#End Region

#Region " Special Popup Windows"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises FormClosing, so the exit button also goes through the scoreboard's
        ' CloseScoreboard.
        Me.Close()
    End Sub


    Private Sub btnPenaltyEditSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPenaltyEditSave.Click
        frmScoreboard.PenaltySave()
    End Sub

    Private Sub btnNewPenalty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPenaltyHome.Click, btnNewPenaltyVisitor.Click
        ' One handler serves both teams: the flag is True when the home button was clicked and
        ' False for the visitor button; the edit and delete handlers below use the same test.
        frmScoreboard.PenaltyNew(sender Is btnNewPenaltyHome)
    End Sub

    Private Sub btnEditPenalty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPenaltyHome.Click, btnEditPenaltyVisitor.Click
        frmScoreboard.PenaltyEdit(sender Is btnEditPenaltyHome)
    End Sub

    Private Sub btnDeletePenalty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePenaltyHome.Click, btnDeletePenaltyVisitor.Click
        frmScoreboard.PenaltyDelete(sender Is btnDeletePenaltyHome)
    End Sub

    Private Sub btnTimeOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeOut.Click
        frmScoreboard.TimeOutPressed()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmScoreboard.ShowHelp()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmScoreboard.ShowOptions()
    End Sub
#End Region

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        ' The shapes in ShapeContainer1 are scaled with the same factor and bounds before the base
        ' class scales the form's controls.
        GALRARIX.Common.CommonFunctions.ScaleShapes(ShapeContainer1, factor, specified)
        MyBase.ScaleControl(factor, specified)
    End Sub

    Private Sub btnGameClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGameClock.Click
        ' Forwards to the scoreboard's GameClockSwitch, with no state kept on this form.
        frmScoreboard.GameClockSwitch()
    End Sub

    Private Sub btnNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGame.Click
        ' Starting a new game goes through the scoreboard's prompting method rather than resetting
        ' anything here.
        frmScoreboard.NewGameWithPrompt()
    End Sub
End Class
