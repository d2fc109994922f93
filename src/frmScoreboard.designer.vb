<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreboard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.shpOuter = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.shpInner = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ledtPeriodTime = New GALRARIX.LED.LEDTime
        Me.lednScoreHome = New GALRARIX.LED.LEDNumber
        Me.lednScoreVisitor = New GALRARIX.LED.LEDNumber
        Me.lblTeamNameHome = New System.Windows.Forms.Label
        Me.lblTeamNameVisitor = New System.Windows.Forms.Label
        Me.picTeamLogoHome = New System.Windows.Forms.PictureBox
        Me.picTeamLogoVisitor = New System.Windows.Forms.PictureBox
        Me.picScoreboardLogo = New System.Windows.Forms.PictureBox
        Me.lednPeriod = New GALRARIX.LED.LEDNumber
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.lblPenaltyPlayerHome = New System.Windows.Forms.Label
        Me.lblPenaltyTimeHome = New System.Windows.Forms.Label
        Me.lednPenaltyPlayerHome1 = New GALRARIX.LED.LEDNumber
        Me.ledtPenaltyTimeHome1 = New GALRARIX.LED.LEDTime
        Me.lednPenaltyPlayerHome2 = New GALRARIX.LED.LEDNumber
        Me.ledtPenaltyTimeHome2 = New GALRARIX.LED.LEDTime
        Me.lblPenaltyPlayerVisitor = New System.Windows.Forms.Label
        Me.lblPenaltyTimeVisitor = New System.Windows.Forms.Label
        Me.lednPenaltyPlayerVisitor1 = New GALRARIX.LED.LEDNumber
        Me.ledtPenaltyTimeVisitor1 = New GALRARIX.LED.LEDTime
        Me.lednPenaltyPlayerVisitor2 = New GALRARIX.LED.LEDNumber
        Me.ledtPenaltyTimeVisitor2 = New GALRARIX.LED.LEDTime
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScoreboardLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shpOuter
        '
        Me.shpOuter.BorderColor = System.Drawing.Color.White
        Me.shpOuter.BorderWidth = 7
        Me.shpOuter.Location = New System.Drawing.Point(14, 13)
        Me.shpOuter.Name = "shpOuter"
        Me.shpOuter.SelectionColor = System.Drawing.Color.Transparent
        Me.shpOuter.Size = New System.Drawing.Size(922, 505)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpInner, Me.shpOuter})
        Me.ShapeContainer1.Size = New System.Drawing.Size(952, 532)
        Me.ShapeContainer1.TabStop = False
        '
        'shpInner
        '
        Me.shpInner.BorderColor = System.Drawing.Color.White
        Me.shpInner.BorderWidth = 7
        Me.shpInner.CornerRadius = 15
        Me.shpInner.Location = New System.Drawing.Point(207, 14)
        Me.shpInner.Name = "shpInner"
        Me.shpInner.SelectionColor = System.Drawing.Color.Transparent
        Me.shpInner.Size = New System.Drawing.Size(538, 152)
        '
        'ledtPeriodTime
        '
        Me.ledtPeriodTime.BackColor = System.Drawing.Color.Black
        Me.ledtPeriodTime.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPeriodTime.ForeColor = System.Drawing.Color.Red
        Me.ledtPeriodTime.Location = New System.Drawing.Point(353, 25)
        Me.ledtPeriodTime.Name = "ledtPeriodTime"
        Me.ledtPeriodTime.PaddingHoriz = 8
        Me.ledtPeriodTime.PaddingSeparator = 10
        Me.ledtPeriodTime.PaddingVertical = 8
        Me.ledtPeriodTime.Parts = New Long() {CType(99, Long), CType(99, Long)}
        Me.ledtPeriodTime.SeparatorColor = System.Drawing.Color.White
        Me.ledtPeriodTime.ShowSeparators = True
        Me.ledtPeriodTime.Size = New System.Drawing.Size(248, 91)
        Me.ledtPeriodTime.Spacing = 18
        Me.ledtPeriodTime.Text = "59:59"
        Me.ledtPeriodTime.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'lednScoreHome
        '
        Me.lednScoreHome.BackColor = System.Drawing.Color.Black
        Me.lednScoreHome.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednScoreHome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednScoreHome.Location = New System.Drawing.Point(53, 64)
        Me.lednScoreHome.MaxValue = 99
        Me.lednScoreHome.Name = "lednScoreHome"
        Me.lednScoreHome.PaddingHoriz = 8
        Me.lednScoreHome.PaddingVertical = 8
        Me.lednScoreHome.Size = New System.Drawing.Size(119, 96)
        Me.lednScoreHome.Spacing = 15
        Me.lednScoreHome.Text = "99"
        '
        'lednScoreVisitor
        '
        Me.lednScoreVisitor.BackColor = System.Drawing.Color.Black
        Me.lednScoreVisitor.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednScoreVisitor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednScoreVisitor.Location = New System.Drawing.Point(782, 64)
        Me.lednScoreVisitor.MaxValue = 99
        Me.lednScoreVisitor.Name = "lednScoreVisitor"
        Me.lednScoreVisitor.PaddingHoriz = 8
        Me.lednScoreVisitor.PaddingVertical = 8
        Me.lednScoreVisitor.Size = New System.Drawing.Size(119, 96)
        Me.lednScoreVisitor.Spacing = 15
        Me.lednScoreVisitor.Text = "99"
        '
        'lblTeamNameHome
        '
        Me.lblTeamNameHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.75!)
        Me.lblTeamNameHome.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameHome.Location = New System.Drawing.Point(27, 27)
        Me.lblTeamNameHome.Name = "lblTeamNameHome"
        Me.lblTeamNameHome.Size = New System.Drawing.Size(170, 34)
        Me.lblTeamNameHome.Text = "Team 1 Kicks g"
        Me.lblTeamNameHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameHome.UseMnemonic = False
        '
        'lblTeamNameVisitor
        '
        Me.lblTeamNameVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.75!)
        Me.lblTeamNameVisitor.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameVisitor.Location = New System.Drawing.Point(756, 27)
        Me.lblTeamNameVisitor.Name = "lblTeamNameVisitor"
        Me.lblTeamNameVisitor.Size = New System.Drawing.Size(170, 34)
        Me.lblTeamNameVisitor.Text = "Team 1 Kicks g"
        Me.lblTeamNameVisitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameVisitor.UseMnemonic = False
        '
        'picTeamLogoHome
        '
        Me.picTeamLogoHome.Location = New System.Drawing.Point(29, 222)
        Me.picTeamLogoHome.Name = "picTeamLogoHome"
        Me.picTeamLogoHome.Size = New System.Drawing.Size(190, 72)
        Me.picTeamLogoHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTeamLogoHome.TabStop = False
        '
        'picTeamLogoVisitor
        '
        Me.picTeamLogoVisitor.Location = New System.Drawing.Point(730, 222)
        Me.picTeamLogoVisitor.Name = "picTeamLogoVisitor"
        Me.picTeamLogoVisitor.Size = New System.Drawing.Size(190, 72)
        Me.picTeamLogoVisitor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTeamLogoVisitor.TabStop = False
        '
        'picScoreboardLogo
        '
        Me.picScoreboardLogo.Location = New System.Drawing.Point(380, 202)
        Me.picScoreboardLogo.Name = "picScoreboardLogo"
        Me.picScoreboardLogo.Size = New System.Drawing.Size(196, 50)
        Me.picScoreboardLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScoreboardLogo.TabStop = False
        '
        'lednPeriod
        '
        Me.lednPeriod.BackColor = System.Drawing.Color.Black
        Me.lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPeriod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPeriod.Location = New System.Drawing.Point(456, 259)
        Me.lednPeriod.MaxValue = 9
        Me.lednPeriod.Name = "lednPeriod"
        Me.lednPeriod.PaddingHoriz = 5
        Me.lednPeriod.PaddingVertical = 5
        Me.lednPeriod.Size = New System.Drawing.Size(41, 65)
        Me.lednPeriod.Spacing = 10
        Me.lednPeriod.Text = "9"
        '
        'lblPeriod
        '
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblPeriod.ForeColor = System.Drawing.Color.White
        Me.lblPeriod.Location = New System.Drawing.Point(408, 330)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(136, 28)
        Me.lblPeriod.Text = "PERIOD"
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPeriod.UseMnemonic = False
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.BackColor = System.Drawing.Color.Black
        Me.lblTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.lblTimeout.ForeColor = System.Drawing.Color.Red
        Me.lblTimeout.Location = New System.Drawing.Point(219, 131)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(41, 25)
        Me.lblTimeout.Text = "TO"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTimeout.Visible = False
        '
        'lblPenaltyPlayerHome
        '
        Me.lblPenaltyPlayerHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyPlayerHome.ForeColor = System.Drawing.Color.White
        Me.lblPenaltyPlayerHome.Location = New System.Drawing.Point(27, 304)
        Me.lblPenaltyPlayerHome.Name = "lblPenaltyPlayerHome"
        Me.lblPenaltyPlayerHome.Size = New System.Drawing.Size(68, 33)
        Me.lblPenaltyPlayerHome.Text = "Player"
        Me.lblPenaltyPlayerHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblPenaltyPlayerHome.UseMnemonic = False
        '
        'lblPenaltyTimeHome
        '
        Me.lblPenaltyTimeHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.lblPenaltyTimeHome.ForeColor = System.Drawing.Color.White
        Me.lblPenaltyTimeHome.Location = New System.Drawing.Point(100, 304)
        Me.lblPenaltyTimeHome.Name = "lblPenaltyTimeHome"
        Me.lblPenaltyTimeHome.Size = New System.Drawing.Size(128, 33)
        Me.lblPenaltyTimeHome.Text = "Penalty"
        Me.lblPenaltyTimeHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblPenaltyTimeHome.UseMnemonic = False
        '
        'lednPenaltyPlayerHome1
        '
        Me.lednPenaltyPlayerHome1.BackColor = System.Drawing.Color.Black
        Me.lednPenaltyPlayerHome1.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPenaltyPlayerHome1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPenaltyPlayerHome1.Location = New System.Drawing.Point(29, 343)
        Me.lednPenaltyPlayerHome1.MaxValue = 99
        Me.lednPenaltyPlayerHome1.Name = "lednPenaltyPlayerHome1"
        Me.lednPenaltyPlayerHome1.PaddingHoriz = 4
        Me.lednPenaltyPlayerHome1.PaddingVertical = 4
        Me.lednPenaltyPlayerHome1.Size = New System.Drawing.Size(65, 53)
        Me.lednPenaltyPlayerHome1.Spacing = 7
        Me.lednPenaltyPlayerHome1.Text = "99"
        '
        'ledtPenaltyTimeHome1
        '
        Me.ledtPenaltyTimeHome1.BackColor = System.Drawing.Color.Black
        Me.ledtPenaltyTimeHome1.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPenaltyTimeHome1.ForeColor = System.Drawing.Color.Red
        Me.ledtPenaltyTimeHome1.Location = New System.Drawing.Point(104, 343)
        Me.ledtPenaltyTimeHome1.Name = "ledtPenaltyTimeHome1"
        Me.ledtPenaltyTimeHome1.PaddingHoriz = 4
        Me.ledtPenaltyTimeHome1.PaddingSeparator = 10
        Me.ledtPenaltyTimeHome1.PaddingVertical = 4
        Me.ledtPenaltyTimeHome1.Parts = New Long() {CType(9, Long), CType(99, Long)}
        Me.ledtPenaltyTimeHome1.SeparatorColor = System.Drawing.Color.White
        Me.ledtPenaltyTimeHome1.ShowSeparators = True
        Me.ledtPenaltyTimeHome1.Size = New System.Drawing.Size(115, 53)
        Me.ledtPenaltyTimeHome1.Spacing = 7
        Me.ledtPenaltyTimeHome1.Text = "9:23"
        Me.ledtPenaltyTimeHome1.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'lednPenaltyPlayerHome2
        '
        Me.lednPenaltyPlayerHome2.BackColor = System.Drawing.Color.Black
        Me.lednPenaltyPlayerHome2.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPenaltyPlayerHome2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPenaltyPlayerHome2.Location = New System.Drawing.Point(29, 403)
        Me.lednPenaltyPlayerHome2.MaxValue = 99
        Me.lednPenaltyPlayerHome2.Name = "lednPenaltyPlayerHome2"
        Me.lednPenaltyPlayerHome2.PaddingHoriz = 4
        Me.lednPenaltyPlayerHome2.PaddingVertical = 4
        Me.lednPenaltyPlayerHome2.Size = New System.Drawing.Size(65, 53)
        Me.lednPenaltyPlayerHome2.Spacing = 7
        Me.lednPenaltyPlayerHome2.Text = "99"
        '
        'ledtPenaltyTimeHome2
        '
        Me.ledtPenaltyTimeHome2.BackColor = System.Drawing.Color.Black
        Me.ledtPenaltyTimeHome2.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPenaltyTimeHome2.ForeColor = System.Drawing.Color.Red
        Me.ledtPenaltyTimeHome2.Location = New System.Drawing.Point(104, 403)
        Me.ledtPenaltyTimeHome2.Name = "ledtPenaltyTimeHome2"
        Me.ledtPenaltyTimeHome2.PaddingHoriz = 4
        Me.ledtPenaltyTimeHome2.PaddingSeparator = 10
        Me.ledtPenaltyTimeHome2.PaddingVertical = 4
        Me.ledtPenaltyTimeHome2.Parts = New Long() {CType(9, Long), CType(99, Long)}
        Me.ledtPenaltyTimeHome2.SeparatorColor = System.Drawing.Color.White
        Me.ledtPenaltyTimeHome2.ShowSeparators = True
        Me.ledtPenaltyTimeHome2.Size = New System.Drawing.Size(115, 53)
        Me.ledtPenaltyTimeHome2.Spacing = 7
        Me.ledtPenaltyTimeHome2.Text = "9:23"
        Me.ledtPenaltyTimeHome2.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'lblPenaltyPlayerVisitor
        '
        Me.lblPenaltyPlayerVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyPlayerVisitor.ForeColor = System.Drawing.Color.White
        Me.lblPenaltyPlayerVisitor.Location = New System.Drawing.Point(728, 304)
        Me.lblPenaltyPlayerVisitor.Name = "lblPenaltyPlayerVisitor"
        Me.lblPenaltyPlayerVisitor.Size = New System.Drawing.Size(68, 33)
        Me.lblPenaltyPlayerVisitor.Text = "Player"
        Me.lblPenaltyPlayerVisitor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblPenaltyPlayerVisitor.UseMnemonic = False
        '
        'lblPenaltyTimeVisitor
        '
        Me.lblPenaltyTimeVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.lblPenaltyTimeVisitor.ForeColor = System.Drawing.Color.White
        Me.lblPenaltyTimeVisitor.Location = New System.Drawing.Point(802, 304)
        Me.lblPenaltyTimeVisitor.Name = "lblPenaltyTimeVisitor"
        Me.lblPenaltyTimeVisitor.Size = New System.Drawing.Size(120, 33)
        Me.lblPenaltyTimeVisitor.Text = "Penalty"
        Me.lblPenaltyTimeVisitor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblPenaltyTimeVisitor.UseMnemonic = False
        '
        'lednPenaltyPlayerVisitor1
        '
        Me.lednPenaltyPlayerVisitor1.BackColor = System.Drawing.Color.Black
        Me.lednPenaltyPlayerVisitor1.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPenaltyPlayerVisitor1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPenaltyPlayerVisitor1.Location = New System.Drawing.Point(730, 343)
        Me.lednPenaltyPlayerVisitor1.MaxValue = 99
        Me.lednPenaltyPlayerVisitor1.Name = "lednPenaltyPlayerVisitor1"
        Me.lednPenaltyPlayerVisitor1.PaddingHoriz = 4
        Me.lednPenaltyPlayerVisitor1.PaddingVertical = 4
        Me.lednPenaltyPlayerVisitor1.Size = New System.Drawing.Size(65, 53)
        Me.lednPenaltyPlayerVisitor1.Spacing = 7
        Me.lednPenaltyPlayerVisitor1.Text = "99"
        '
        'ledtPenaltyTimeVisitor1
        '
        Me.ledtPenaltyTimeVisitor1.BackColor = System.Drawing.Color.Black
        Me.ledtPenaltyTimeVisitor1.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPenaltyTimeVisitor1.ForeColor = System.Drawing.Color.Red
        Me.ledtPenaltyTimeVisitor1.Location = New System.Drawing.Point(806, 343)
        Me.ledtPenaltyTimeVisitor1.Name = "ledtPenaltyTimeVisitor1"
        Me.ledtPenaltyTimeVisitor1.PaddingHoriz = 4
        Me.ledtPenaltyTimeVisitor1.PaddingSeparator = 10
        Me.ledtPenaltyTimeVisitor1.PaddingVertical = 4
        Me.ledtPenaltyTimeVisitor1.Parts = New Long() {CType(9, Long), CType(99, Long)}
        Me.ledtPenaltyTimeVisitor1.SeparatorColor = System.Drawing.Color.White
        Me.ledtPenaltyTimeVisitor1.ShowSeparators = True
        Me.ledtPenaltyTimeVisitor1.Size = New System.Drawing.Size(115, 53)
        Me.ledtPenaltyTimeVisitor1.Spacing = 7
        Me.ledtPenaltyTimeVisitor1.Text = "9:23"
        Me.ledtPenaltyTimeVisitor1.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'lednPenaltyPlayerVisitor2
        '
        Me.lednPenaltyPlayerVisitor2.BackColor = System.Drawing.Color.Black
        Me.lednPenaltyPlayerVisitor2.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPenaltyPlayerVisitor2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPenaltyPlayerVisitor2.Location = New System.Drawing.Point(730, 403)
        Me.lednPenaltyPlayerVisitor2.MaxValue = 99
        Me.lednPenaltyPlayerVisitor2.Name = "lednPenaltyPlayerVisitor2"
        Me.lednPenaltyPlayerVisitor2.PaddingHoriz = 4
        Me.lednPenaltyPlayerVisitor2.PaddingVertical = 4
        Me.lednPenaltyPlayerVisitor2.Size = New System.Drawing.Size(65, 53)
        Me.lednPenaltyPlayerVisitor2.Spacing = 7
        Me.lednPenaltyPlayerVisitor2.Text = "99"
        '
        'ledtPenaltyTimeVisitor2
        '
        Me.ledtPenaltyTimeVisitor2.BackColor = System.Drawing.Color.Black
        Me.ledtPenaltyTimeVisitor2.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPenaltyTimeVisitor2.ForeColor = System.Drawing.Color.Red
        Me.ledtPenaltyTimeVisitor2.Location = New System.Drawing.Point(806, 403)
        Me.ledtPenaltyTimeVisitor2.Name = "ledtPenaltyTimeVisitor2"
        Me.ledtPenaltyTimeVisitor2.PaddingHoriz = 4
        Me.ledtPenaltyTimeVisitor2.PaddingSeparator = 10
        Me.ledtPenaltyTimeVisitor2.PaddingVertical = 4
        Me.ledtPenaltyTimeVisitor2.Parts = New Long() {CType(9, Long), CType(99, Long)}
        Me.ledtPenaltyTimeVisitor2.SeparatorColor = System.Drawing.Color.White
        Me.ledtPenaltyTimeVisitor2.ShowSeparators = True
        Me.ledtPenaltyTimeVisitor2.Size = New System.Drawing.Size(115, 53)
        Me.ledtPenaltyTimeVisitor2.Spacing = 7
        Me.ledtPenaltyTimeVisitor2.Text = "9:23"
        Me.ledtPenaltyTimeVisitor2.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'tmrClock
        '
        Me.tmrClock.Enabled = True
        '
        'frmScoreboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.ledtPenaltyTimeVisitor2)
        Me.Controls.Add(Me.lednPenaltyPlayerVisitor2)
        Me.Controls.Add(Me.ledtPenaltyTimeVisitor1)
        Me.Controls.Add(Me.lednPenaltyPlayerVisitor1)
        Me.Controls.Add(Me.lblPenaltyTimeVisitor)
        Me.Controls.Add(Me.lblPenaltyPlayerVisitor)
        Me.Controls.Add(Me.ledtPenaltyTimeHome2)
        Me.Controls.Add(Me.lednPenaltyPlayerHome2)
        Me.Controls.Add(Me.ledtPenaltyTimeHome1)
        Me.Controls.Add(Me.lednPenaltyPlayerHome1)
        Me.Controls.Add(Me.lblPenaltyTimeHome)
        Me.Controls.Add(Me.lblPenaltyPlayerHome)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.lednPeriod)
        Me.Controls.Add(Me.picScoreboardLogo)
        Me.Controls.Add(Me.picTeamLogoVisitor)
        Me.Controls.Add(Me.picTeamLogoHome)
        Me.Controls.Add(Me.lblTeamNameVisitor)
        Me.Controls.Add(Me.lblTeamNameHome)
        Me.Controls.Add(Me.lednScoreVisitor)
        Me.Controls.Add(Me.lednScoreHome)
        Me.Controls.Add(Me.ledtPeriodTime)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.KeyPreview = True
        Me.Name = "frmScoreboard"
        Me.Text = "Lacrosse Scoreboard Pro"
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScoreboardLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shpOuter As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents shpInner As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ledtPeriodTime As GALRARIX.LED.LEDTime
    Friend WithEvents lednScoreHome As GALRARIX.LED.LEDNumber
    Friend WithEvents lednScoreVisitor As GALRARIX.LED.LEDNumber
    Friend WithEvents lblTeamNameHome As System.Windows.Forms.Label
    Friend WithEvents lblTeamNameVisitor As System.Windows.Forms.Label
    Friend WithEvents picTeamLogoHome As System.Windows.Forms.PictureBox
    Friend WithEvents picTeamLogoVisitor As System.Windows.Forms.PictureBox
    Friend WithEvents picScoreboardLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lednPeriod As GALRARIX.LED.LEDNumber
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents lblPenaltyPlayerHome As System.Windows.Forms.Label
    Friend WithEvents lblPenaltyTimeHome As System.Windows.Forms.Label
    Friend WithEvents lednPenaltyPlayerHome1 As GALRARIX.LED.LEDNumber
    Friend WithEvents ledtPenaltyTimeHome1 As GALRARIX.LED.LEDTime
    Friend WithEvents lednPenaltyPlayerHome2 As GALRARIX.LED.LEDNumber
    Friend WithEvents ledtPenaltyTimeHome2 As GALRARIX.LED.LEDTime
    Friend WithEvents lblPenaltyPlayerVisitor As System.Windows.Forms.Label
    Friend WithEvents lblPenaltyTimeVisitor As System.Windows.Forms.Label
    Friend WithEvents lednPenaltyPlayerVisitor1 As GALRARIX.LED.LEDNumber
    Friend WithEvents ledtPenaltyTimeVisitor1 As GALRARIX.LED.LEDTime
    Friend WithEvents lednPenaltyPlayerVisitor2 As GALRARIX.LED.LEDNumber
    Friend WithEvents ledtPenaltyTimeVisitor2 As GALRARIX.LED.LEDTime
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
End Class
