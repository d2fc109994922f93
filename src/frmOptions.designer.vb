<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.lblTeamNameHome = New System.Windows.Forms.Label
        Me.txtTeamNameHome = New System.Windows.Forms.TextBox
        Me.lblTeamNameVisitor = New System.Windows.Forms.Label
        Me.txtTeamNameVisitor = New System.Windows.Forms.TextBox
        Me.lblTeamLogoHome = New System.Windows.Forms.Label
        Me.txtTeamLogoHome = New System.Windows.Forms.TextBox
        Me.btnBrowseTeamLogoHome = New System.Windows.Forms.Button
        Me.lblTeamLogoVisitor = New System.Windows.Forms.Label
        Me.txtTeamLogoVisitor = New System.Windows.Forms.TextBox
        Me.btnBrowseTeamLogoVisitor = New System.Windows.Forms.Button
        Me.lblScoreboardLogo = New System.Windows.Forms.Label
        Me.txtScoreboardLogo = New System.Windows.Forms.TextBox
        Me.btnBrowseScoreboardLogo = New System.Windows.Forms.Button
        Me.tsPeriodLength = New GALRARIX.Options.TimeSelect
        Me.chkSaveWindowPositions = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dlgOpenImage = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'lblTeamNameHome
        '
        Me.lblTeamNameHome.AutoSize = True
        Me.lblTeamNameHome.Location = New System.Drawing.Point(12, 15)
        Me.lblTeamNameHome.Name = "lblTeamNameHome"
        Me.lblTeamNameHome.Text = "Home team:"
        '
        'txtTeamNameHome
        '
        Me.txtTeamNameHome.Location = New System.Drawing.Point(110, 12)
        Me.txtTeamNameHome.Name = "txtTeamNameHome"
        Me.txtTeamNameHome.Size = New System.Drawing.Size(262, 20)
        '
        'lblTeamNameVisitor
        '
        Me.lblTeamNameVisitor.AutoSize = True
        Me.lblTeamNameVisitor.Location = New System.Drawing.Point(12, 43)
        Me.lblTeamNameVisitor.Name = "lblTeamNameVisitor"
        Me.lblTeamNameVisitor.Text = "Visitor team:"
        '
        'txtTeamNameVisitor
        '
        Me.txtTeamNameVisitor.Location = New System.Drawing.Point(110, 40)
        Me.txtTeamNameVisitor.Name = "txtTeamNameVisitor"
        Me.txtTeamNameVisitor.Size = New System.Drawing.Size(262, 20)
        '
        'lblTeamLogoHome
        '
        Me.lblTeamLogoHome.AutoSize = True
        Me.lblTeamLogoHome.Location = New System.Drawing.Point(12, 71)
        Me.lblTeamLogoHome.Name = "lblTeamLogoHome"
        Me.lblTeamLogoHome.Text = "Home logo:"
        '
        'txtTeamLogoHome
        '
        Me.txtTeamLogoHome.Location = New System.Drawing.Point(110, 68)
        Me.txtTeamLogoHome.Name = "txtTeamLogoHome"
        Me.txtTeamLogoHome.Size = New System.Drawing.Size(230, 20)
        '
        'btnBrowseTeamLogoHome
        '
        Me.btnBrowseTeamLogoHome.Location = New System.Drawing.Point(346, 67)
        Me.btnBrowseTeamLogoHome.Name = "btnBrowseTeamLogoHome"
        Me.btnBrowseTeamLogoHome.Size = New System.Drawing.Size(26, 22)
        Me.btnBrowseTeamLogoHome.Text = "..."
        '
        'lblTeamLogoVisitor
        '
        Me.lblTeamLogoVisitor.AutoSize = True
        Me.lblTeamLogoVisitor.Location = New System.Drawing.Point(12, 99)
        Me.lblTeamLogoVisitor.Name = "lblTeamLogoVisitor"
        Me.lblTeamLogoVisitor.Text = "Visitor logo:"
        '
        'txtTeamLogoVisitor
        '
        Me.txtTeamLogoVisitor.Location = New System.Drawing.Point(110, 96)
        Me.txtTeamLogoVisitor.Name = "txtTeamLogoVisitor"
        Me.txtTeamLogoVisitor.Size = New System.Drawing.Size(230, 20)
        '
        'btnBrowseTeamLogoVisitor
        '
        Me.btnBrowseTeamLogoVisitor.Location = New System.Drawing.Point(346, 95)
        Me.btnBrowseTeamLogoVisitor.Name = "btnBrowseTeamLogoVisitor"
        Me.btnBrowseTeamLogoVisitor.Size = New System.Drawing.Size(26, 22)
        Me.btnBrowseTeamLogoVisitor.Text = "..."
        '
        'lblScoreboardLogo
        '
        Me.lblScoreboardLogo.AutoSize = True
        Me.lblScoreboardLogo.Location = New System.Drawing.Point(12, 127)
        Me.lblScoreboardLogo.Name = "lblScoreboardLogo"
        Me.lblScoreboardLogo.Text = "Scoreboard logo:"
        '
        'txtScoreboardLogo
        '
        Me.txtScoreboardLogo.Location = New System.Drawing.Point(110, 124)
        Me.txtScoreboardLogo.Name = "txtScoreboardLogo"
        Me.txtScoreboardLogo.Size = New System.Drawing.Size(230, 20)
        '
        'btnBrowseScoreboardLogo
        '
        Me.btnBrowseScoreboardLogo.Location = New System.Drawing.Point(346, 123)
        Me.btnBrowseScoreboardLogo.Name = "btnBrowseScoreboardLogo"
        Me.btnBrowseScoreboardLogo.Size = New System.Drawing.Size(26, 22)
        Me.btnBrowseScoreboardLogo.Text = "..."
        '
        'tsPeriodLength
        '
        Me.tsPeriodLength.BoxWidthHours = CType(50, Long)
        Me.tsPeriodLength.BoxWidthMinutes = CType(50, Long)
        Me.tsPeriodLength.BoxWidthSeconds = CType(50, Long)
        Me.tsPeriodLength.LabelWidth = CType(98, Long)
        Me.tsPeriodLength.Location = New System.Drawing.Point(12, 152)
        Me.tsPeriodLength.MaxHours = CType(0, Long)
        Me.tsPeriodLength.MaxMinutes = CType(99, Long)
        Me.tsPeriodLength.MaxSeconds = New Decimal(New Integer() {59, 0, 0, 0})
        Me.tsPeriodLength.Name = "tsPeriodLength"
        Me.tsPeriodLength.SecondsDecimals = 0
        Me.tsPeriodLength.Size = New System.Drawing.Size(210, 22)
        Me.tsPeriodLength.TimeLabel = "Period length:"
        '
        'chkSaveWindowPositions
        '
        Me.chkSaveWindowPositions.AutoSize = True
        Me.chkSaveWindowPositions.Location = New System.Drawing.Point(12, 184)
        Me.chkSaveWindowPositions.Name = "chkSaveWindowPositions"
        Me.chkSaveWindowPositions.Text = "Save window positions"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(216, 216)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(297, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'dlgOpenImage
        '
        Me.dlgOpenImage.Filter = "Images|*.png;*.jpg;*.jpeg;*.gif;*.bmp|All files|*.*"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 254)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkSaveWindowPositions)
        Me.Controls.Add(Me.tsPeriodLength)
        Me.Controls.Add(Me.btnBrowseScoreboardLogo)
        Me.Controls.Add(Me.txtScoreboardLogo)
        Me.Controls.Add(Me.lblScoreboardLogo)
        Me.Controls.Add(Me.btnBrowseTeamLogoVisitor)
        Me.Controls.Add(Me.txtTeamLogoVisitor)
        Me.Controls.Add(Me.lblTeamLogoVisitor)
        Me.Controls.Add(Me.btnBrowseTeamLogoHome)
        Me.Controls.Add(Me.txtTeamLogoHome)
        Me.Controls.Add(Me.lblTeamLogoHome)
        Me.Controls.Add(Me.txtTeamNameVisitor)
        Me.Controls.Add(Me.lblTeamNameVisitor)
        Me.Controls.Add(Me.txtTeamNameHome)
        Me.Controls.Add(Me.lblTeamNameHome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options - Lacrosse Scoreboard Pro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTeamNameHome As System.Windows.Forms.Label
    Friend WithEvents txtTeamNameHome As System.Windows.Forms.TextBox
    Friend WithEvents lblTeamNameVisitor As System.Windows.Forms.Label
    Friend WithEvents txtTeamNameVisitor As System.Windows.Forms.TextBox
    Friend WithEvents lblTeamLogoHome As System.Windows.Forms.Label
    Friend WithEvents txtTeamLogoHome As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTeamLogoHome As System.Windows.Forms.Button
    Friend WithEvents lblTeamLogoVisitor As System.Windows.Forms.Label
    Friend WithEvents txtTeamLogoVisitor As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTeamLogoVisitor As System.Windows.Forms.Button
    Friend WithEvents lblScoreboardLogo As System.Windows.Forms.Label
    Friend WithEvents txtScoreboardLogo As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseScoreboardLogo As System.Windows.Forms.Button
    Friend WithEvents tsPeriodLength As GALRARIX.Options.TimeSelect
    Friend WithEvents chkSaveWindowPositions As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dlgOpenImage As System.Windows.Forms.OpenFileDialog
End Class
