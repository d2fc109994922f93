Namespace GALRARIX.Common

''' <summary>
''' A frame in BackColor around the selected element: the control covers the element's bounds
''' grown by the thickness and lies just behind it, so only the ring shows. (Mono's windows do
''' not take their shape from a Region, so a ring Region on top would hide the element.)
''' </summary>
Public Class Highlight
    Inherits Control

    Private m_oSelected As Control

    ''' <summary>
    ''' When True the frame is never shown; the selection is still kept.
    ''' </summary>
    Public Property HideHighlight As Boolean
    ''' <summary>
    ''' Frame width in pixels; 0 uses ThicknessProportion.
    ''' </summary>
    Public Property Thickness As Long
    ''' <summary>
    ''' With Thickness 0, the frame is this many tenths of the element's height, at least 1.
    ''' </summary>
    Public Property ThicknessProportion As Single = 1

    Public Sub New()
        TabStop = False
        Visible = False
    End Sub

    ''' <summary>
    ''' The element framed, Nothing if none.
    ''' </summary>
    Public ReadOnly Property Selected As Control
        Get
            Return m_oSelected
        End Get
    End Property

    ''' <summary>
    ''' Frames oElement (a control on the same parent), or hides the frame when it is Nothing.
    ''' bTakeFocus takes the focus from the element, so focusing it again raises its Enter.
    ''' </summary>
    Public Sub SelectedElement(ByVal oElement As Object, ByVal bTakeFocus As Boolean)
        m_oSelected = TryCast(oElement, Control)
        If m_oSelected IsNot Nothing Then
            Dim iThick As Integer = CInt(If(Thickness > 0, Thickness, Math.Max(1, ThicknessProportion * m_oSelected.Height / 10)))
            Dim oBounds As Rectangle = m_oSelected.Bounds
            oBounds.Inflate(iThick, iThick)
            Bounds = oBounds
            Dim iElement As Integer = Parent.Controls.GetChildIndex(m_oSelected)
            Parent.Controls.SetChildIndex(Me, iElement + If(Parent.Controls.GetChildIndex(Me) > iElement, 1, 0))
        End If
        ' The focus is taken while visible; it stays here when the frame is hidden after.
        If bTakeFocus Then
            Visible = True
            Focus()
        End If
        Visible = m_oSelected IsNot Nothing AndAlso Not HideHighlight
    End Sub

    ''' <summary>
    ''' As on an element, the arrow keys go on to the form's KeyDown.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Return (keyData >= Keys.Left AndAlso keyData <= Keys.Down) OrElse MyBase.IsInputKey(keyData)
    End Function

    Public Sub SelectNothing()
        SelectedElement(Nothing, False)
    End Sub
End Class

''' <summary>
''' Saves and restores a form's place and size with the product's settings, and flips it
''' between its window and the full screen.
''' </summary>
Public Class WindowState
    Private ReadOnly m_sProduct As String
    Private ReadOnly m_sWindow As String
    Private ReadOnly m_oForm As Form
    ' The window's bounds and border from before it went full screen.
    Private m_oNormalBounds As Rectangle
    Private m_eNormalBorder As FormBorderStyle
    Private m_bFullScreen As Boolean

    Public Sub New(ByVal sProduct As String, ByVal sWindow As String, ByVal oForm As Form)
        m_sProduct = sProduct
        m_sWindow = sWindow
        m_oForm = oForm
    End Sub

    Public ReadOnly Property IsFullScreen As Boolean
        Get
            Return m_bFullScreen
        End Get
    End Property

    ''' <summary>
    ''' Stores the window's bounds; when full screen, the bounds it will go back to.
    ''' </summary>
    Public Sub Save()
        Dim oBounds As Rectangle = If(m_bFullScreen, m_oNormalBounds, If(m_oForm.WindowState = FormWindowState.Normal, m_oForm.Bounds, m_oForm.RestoreBounds))
        SaveSetting(m_sProduct, m_sWindow, "Left", CStr(oBounds.Left))
        SaveSetting(m_sProduct, m_sWindow, "Top", CStr(oBounds.Top))
        SaveSetting(m_sProduct, m_sWindow, "Width", CStr(oBounds.Width))
        SaveSetting(m_sProduct, m_sWindow, "Height", CStr(oBounds.Height))
    End Sub

    ''' <summary>
    ''' Puts the window where it was saved; with nothing saved it is left as it is.
    ''' </summary>
    Public Sub Load()
        Dim sWidth As String = GetSetting(m_sProduct, m_sWindow, "Width", "")
        If sWidth = "" Then Exit Sub
        m_oForm.StartPosition = FormStartPosition.Manual
        m_oForm.Bounds = New Rectangle(CInt(GetSetting(m_sProduct, m_sWindow, "Left", "0")), CInt(GetSetting(m_sProduct, m_sWindow, "Top", "0")), CInt(sWidth), CInt(GetSetting(m_sProduct, m_sWindow, "Height", "0")))
    End Sub

    ''' <summary>
    ''' Makes the window cover its screen without a border, or puts it back as it was. The
    ''' bounds are set directly, as there may be no window manager to maximize it.
    ''' </summary>
    Public Sub FlipFullScreen()
        If m_bFullScreen Then
            m_oForm.FormBorderStyle = m_eNormalBorder
            m_oForm.Bounds = m_oNormalBounds
        Else
            m_oNormalBounds = m_oForm.Bounds
            m_eNormalBorder = m_oForm.FormBorderStyle
            m_oForm.FormBorderStyle = FormBorderStyle.None
            m_oForm.Bounds = Screen.FromControl(m_oForm).Bounds
        End If
        m_bFullScreen = Not m_bFullScreen
    End Sub
End Class

''' <summary>
''' Stretches a form's layout with the form: each control's bounds by the ratios of the client
''' size to the recorded one, its font by the smaller ratio; shapes likewise.
''' </summary>
Public Class Stretch
    ' A recorded control or shape, its bounds, and its font size or border width.
    Private Structure Recorded
        Dim oItem As Object
        Dim oBounds As Rectangle
        Dim sSize As Single
    End Structure

    Private ReadOnly m_oForm As Form
    Private ReadOnly m_oExclude As Control
    Private ReadOnly m_oRecorded As New List(Of Recorded)
    Private m_oClientSize As Size

    ''' <summary>
    ''' oExclude (with its children) is left out of the stretch; Nothing for none.
    ''' </summary>
    Public Sub New(ByVal oForm As Form, ByVal oExclude As Control)
        m_oForm = oForm
        m_oExclude = oExclude
    End Sub

    ''' <summary>
    ''' Records the layout the stretch is measured from: the form's client size, and every
    ''' control and shape on it as it is now.
    ''' </summary>
    Public Sub RecordProps()
        m_oRecorded.Clear()
        m_oClientSize = m_oForm.ClientSize
        RecordControls(m_oForm)
    End Sub

    Private Sub RecordControls(ByVal oParent As Control)
        For Each oControl As Control In oParent.Controls
            If oControl Is m_oExclude Then Continue For
            m_oRecorded.Add(New Recorded With {.oItem = oControl, .oBounds = oControl.Bounds, .sSize = oControl.Font.Size})
            If TypeOf oControl Is ShapeContainer Then
                For Each oShape As RectangleShape In CType(oControl, ShapeContainer).Shapes
                    m_oRecorded.Add(New Recorded With {.oItem = oShape, .oBounds = New Rectangle(oShape.Location, oShape.Size), .sSize = oShape.BorderWidth})
                Next
            End If
            RecordControls(oControl)
        Next
    End Sub

    ''' <summary>
    ''' Lays the recorded controls and shapes out for oClientSize (Nothing: the form's).
    ''' </summary>
    Public Sub StretchProps(ByVal oClientSize As Nullable(Of Size))
        Dim oSize As Size = If(oClientSize, m_oForm.ClientSize)
        ' A minimized form has no client area to stretch to.
        If oSize.Width = 0 OrElse oSize.Height = 0 OrElse m_oClientSize.Width = 0 OrElse m_oClientSize.Height = 0 Then Exit Sub
        Dim sRatioX As Single = oSize.Width / m_oClientSize.Width
        Dim sRatioY As Single = oSize.Height / m_oClientSize.Height
        Dim sRatio As Single = Math.Min(sRatioX, sRatioY)
        For Each oRecorded As Recorded In m_oRecorded
            With oRecorded.oBounds
                Dim oBounds As New Rectangle(CInt(.X * sRatioX), CInt(.Y * sRatioY), CInt(.Width * sRatioX), CInt(.Height * sRatioY))
                If TypeOf oRecorded.oItem Is Control Then
                    Dim oControl As Control = oRecorded.oItem
                    Dim oFont As Font = oControl.Font
                    oControl.Bounds = oBounds
                    If oFont.Size <> oRecorded.sSize * sRatio Then oControl.Font = New Font(oFont.FontFamily, oRecorded.sSize * sRatio, oFont.Style, oFont.Unit)
                Else
                    Dim oShape As RectangleShape = oRecorded.oItem
                    oShape.Location = oBounds.Location
                    oShape.Size = oBounds.Size
                    oShape.BorderWidth = Math.Max(1, CInt(oRecorded.sSize * sRatio))
                End If
            End With
        Next
    End Sub
End Class

''' <summary>
''' Holds a form's layout while its controls are moved one by one. Nothing is painted while
''' no messages are handled, so Uncover then has the whole form redrawn at once.
''' </summary>
Public Class RedrawCover
    Private ReadOnly m_oForm As Form
    Private m_bCovered As Boolean

    Public Sub New(ByVal oForm As Form)
        m_oForm = oForm
    End Sub

    Public Sub Cover()
        If m_bCovered Then Exit Sub
        m_bCovered = True
        m_oForm.SuspendLayout()
    End Sub

    Public Sub Uncover()
        If Not m_bCovered Then Exit Sub
        m_bCovered = False
        m_oForm.ResumeLayout()
        m_oForm.Invalidate(True)
        m_oForm.Update()
    End Sub
End Class

''' <summary>
''' Sizes the font of labels so that each text fits its label: one size for the group (the
''' smallest fit), or each label its own. Fits again when a text changes.
''' </summary>
Public Class TextAutoSize
    Private ReadOnly m_bEachOwnSize As Boolean
    Private ReadOnly m_oLabels() As Label

    Public Sub New(ByVal bEachOwnSize As Boolean, ByVal ParamArray oLabels() As Label)
        m_bEachOwnSize = bEachOwnSize
        m_oLabels = oLabels
        For Each oLabel As Label In oLabels
            AddHandler oLabel.TextChanged, AddressOf Label_TextChanged
        Next
        RefreshFont()
    End Sub

    Private Sub Label_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RefreshFont()
    End Sub

    ''' <summary>
    ''' Fits the fonts again, as after the labels were resized.
    ''' </summary>
    Public Sub RefreshFont()
        Dim sSizes(m_oLabels.Length - 1) As Single
        Dim sGroup As Single = Single.MaxValue
        For iLabel As Integer = 0 To m_oLabels.Length - 1
            sSizes(iLabel) = FitSize(m_oLabels(iLabel))
            sGroup = Math.Min(sGroup, sSizes(iLabel))
        Next
        For iLabel As Integer = 0 To m_oLabels.Length - 1
            Dim oFont As Font = m_oLabels(iLabel).Font
            Dim sSize As Single = If(m_bEachOwnSize, sSizes(iLabel), sGroup)
            If oFont.Size <> sSize Then m_oLabels(iLabel).Font = New Font(oFont.FontFamily, sSize, oFont.Style, oFont.Unit)
        Next
    End Sub

    ''' <summary>
    ''' The largest font size, to a quarter, at which the label's text fits it on one line.
    ''' </summary>
    Private Shared Function FitSize(ByVal oLabel As Label) As Single
        Dim sLow As Single = 1
        ' A font as many points (or pixels) as the label is high is always too high.
        Dim sHigh As Single = Math.Max(oLabel.ClientSize.Height, 2)
        Do While sHigh - sLow > 0.25
            Dim sMid As Single = (sLow + sHigh) / 2
            Using oFont As New Font(oLabel.Font.FontFamily, sMid, oLabel.Font.Style, oLabel.Font.Unit)
                Dim oText As Size = TextRenderer.MeasureText(oLabel.Text, oFont)
                If oText.Width <= oLabel.ClientSize.Width AndAlso oText.Height <= oLabel.ClientSize.Height Then sLow = sMid Else sHigh = sMid
            End Using
        Loop
        Return sLow
    End Function
End Class

Public Module CommonFunctions
    ''' <summary>
    ''' Scales the shapes of a container by the factor, as auto scaling does the controls: the
    ''' location and/or size, as eSpecified says.
    ''' </summary>
    Public Sub ScaleShapes(ByVal oContainer As ShapeContainer, ByVal oFactor As SizeF, ByVal eSpecified As BoundsSpecified)
        For Each oShape As Shape In oContainer.Shapes
            If (eSpecified And BoundsSpecified.Location) <> 0 Then oShape.Location = New Point(CInt(oShape.Location.X * oFactor.Width), CInt(oShape.Location.Y * oFactor.Height))
            If (eSpecified And BoundsSpecified.Size) <> 0 Then oShape.Size = New Size(CInt(oShape.Size.Width * oFactor.Width), CInt(oShape.Size.Height * oFactor.Height))
        Next
    End Sub
End Module

End Namespace
