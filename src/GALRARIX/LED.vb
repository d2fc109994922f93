Namespace GALRARIX.LED

Public Enum LEDTypeEnum
    Segments
End Enum

''' <summary>
''' An LED display of seven-segment digits in ForeColor on BackColor, scaled to the control.
''' The digits are split into parts (one for a number, one per field for a time); a blank
''' digit stays unlit and '-' lights the middle segment.
''' </summary>
Public MustInherit Class LEDBase
    Inherits Control

    ' Segments a to g of each digit, as x index (0 left, 1 right) and y index (0 top, 1 middle,
    ' 2 bottom) of both ends, and the segments lit by "0123456789-".
    Private Const cSegments As String = "0010101111120212010200010111"
    Private Shared ReadOnly m_iLit() As Integer = {63, 6, 91, 79, 102, 109, 125, 7, 127, 111, 64}

    Protected m_iPaddingSeparator As Integer
    Protected m_oSeparatorColor As Color = Color.White
    Protected m_bShowSeparators As Boolean

    Public Property DigitType As LEDTypeEnum
    ' The font settings are kept for the designer; Segments digits scale to the control.
    Public Property FontDigitFont As Font
    Public Property FontSize As Integer
    Public Property PaddingHoriz As Integer
    Public Property PaddingVertical As Integer
    Public Property Spacing As Integer

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
    End Sub

    ''' <summary>
    ''' The text of each part, right-aligned into that part's number of digits.
    ''' </summary>
    Protected MustOverride Function PartTexts() As String()

    ''' <summary>
    ''' Fits a text to a number of digits: right-aligned, blanks on the left.
    ''' </summary>
    Protected Shared Function FitDigits(ByVal sText As String, ByVal iDigits As Integer) As String
        sText = sText.Trim.PadLeft(iDigits)
        Return sText.Substring(sText.Length - iDigits)
    End Function

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        Invalidate()
        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' The arrow keys go on to the form's KeyDown, which moves and changes the highlighted
    ''' element, instead of moving the focus.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Return (keyData >= Keys.Left AndAlso keyData <= Keys.Down) OrElse MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Focus()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim sParts() As String = PartTexts()
        Dim iDigits As Integer = String.Concat(sParts).Length
        Dim oCell As New RectangleF(PaddingHoriz, PaddingVertical, 0, ClientSize.Height - 2 * PaddingVertical)
        oCell.Width = (ClientSize.Width - 2 * PaddingHoriz - (iDigits - 1) * Spacing - (sParts.Length - 1) * m_iPaddingSeparator) / iDigits
        If oCell.Width <= 0 OrElse oCell.Height <= 0 Then Exit Sub
        ' Segment thickness; the colon's squares are as wide.
        Dim sThick As Single = Math.Min(oCell.Width / 5, oCell.Height / 10)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using oBrush As New SolidBrush(ForeColor), oSepBrush As New SolidBrush(m_oSeparatorColor)
            For iPart As Integer = 0 To sParts.Length - 1
                If iPart > 0 Then
                    ' The colon is centred in the gap between the parts.
                    Dim sX As Single = oCell.X + (m_iPaddingSeparator - Spacing - sThick) / 2
                    If m_bShowSeparators AndAlso Text <> "" Then
                        e.Graphics.FillRectangle(oSepBrush, sX, oCell.Y + oCell.Height / 3 - sThick / 2, sThick, sThick)
                        e.Graphics.FillRectangle(oSepBrush, sX, oCell.Y + oCell.Height * 2 / 3 - sThick / 2, sThick, sThick)
                    End If
                    oCell.X += m_iPaddingSeparator
                End If
                For Each cDigit As Char In sParts(iPart)
                    DrawDigit(e.Graphics, oBrush, oCell, sThick, cDigit)
                    oCell.X += oCell.Width + Spacing
                Next
            Next
        End Using
    End Sub

    Private Shared Sub DrawDigit(ByVal oGraphics As Graphics, ByVal oBrush As Brush, ByVal oCell As RectangleF, ByVal sThick As Single, ByVal cDigit As Char)
        Dim iIndex As Integer = "0123456789-".IndexOf(cDigit)
        If iIndex < 0 Then Exit Sub
        Dim sHalf As Single = sThick / 2
        Dim sX() As Single = {oCell.Left + sHalf, oCell.Right - sHalf}
        Dim sY() As Single = {oCell.Top + sHalf, oCell.Top + oCell.Height / 2, oCell.Bottom - sHalf}
        ' Segments are hexagons between their two ends, shortened a little to leave gaps.
        Dim sGap As Single = sThick / 6
        For iSeg As Integer = 0 To 6
            If (m_iLit(iIndex) And (1 << iSeg)) <> 0 Then
                Dim sEnds As String = cSegments.Substring(iSeg * 4, 4)
                Dim oA As New PointF(sX(Val(sEnds(0))), sY(Val(sEnds(1))))
                Dim oB As New PointF(sX(Val(sEnds(2))), sY(Val(sEnds(3))))
                ' Unit vector along the segment (dx, dy); across it is (-dy, dx).
                Dim sDX As Single = Math.Sign(oB.X - oA.X), sDY As Single = Math.Sign(oB.Y - oA.Y)
                oA = New PointF(oA.X + sDX * sGap, oA.Y + sDY * sGap)
                oB = New PointF(oB.X - sDX * sGap, oB.Y - sDY * sGap)
                oGraphics.FillPolygon(oBrush, {oA,
                    New PointF(oA.X + (sDX - sDY) * sHalf, oA.Y + (sDY + sDX) * sHalf),
                    New PointF(oB.X - (sDX + sDY) * sHalf, oB.Y - (sDY - sDX) * sHalf),
                    oB,
                    New PointF(oB.X - (sDX - sDY) * sHalf, oB.Y - (sDY + sDX) * sHalf),
                    New PointF(oA.X + (sDX + sDY) * sHalf, oA.Y + (sDY - sDX) * sHalf)})
            End If
        Next
    End Sub
End Class

''' <summary>
''' A number from 0 to MaxValue, with as many digits as MaxValue has.
''' </summary>
Public Class LEDNumber
    Inherits LEDBase

    Public Property MaxValue As Long = 99

    ''' <summary>
    ''' The number shown (0 when blank). A value below 0 or above MaxValue is not taken.
    ''' </summary>
    Public Property Value As Long
        Get
            Return CLng(Val(Text))
        End Get
        Set(ByVal value As Long)
            If value >= 0 AndAlso value <= MaxValue Then Text = value.ToString
        End Set
    End Property

    Protected Overrides Function PartTexts() As String()
        Return {FitDigits(Text, Len(CStr(MaxValue)))}
    End Function
End Class

''' <summary>
''' A time such as "9:23": parts split by ':', each with as many digits as its maximum in Parts,
''' with a colon drawn between them.
''' </summary>
Public Class LEDTime
    Inherits LEDBase

    Public Enum TextModeEnum
        Interpreted
    End Enum

    Public Property Parts As Long() = {99, 99}
    Public Property TextMode As TextModeEnum

    Public Property PaddingSeparator As Integer
        Get
            Return m_iPaddingSeparator
        End Get
        Set(ByVal value As Integer)
            m_iPaddingSeparator = value
            Invalidate()
        End Set
    End Property

    Public Property SeparatorColor As Color
        Get
            Return m_oSeparatorColor
        End Get
        Set(ByVal value As Color)
            m_oSeparatorColor = value
            Invalidate()
        End Set
    End Property

    Public Property ShowSeparators As Boolean
        Get
            Return m_bShowSeparators
        End Get
        Set(ByVal value As Boolean)
            m_bShowSeparators = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The time shown as minutes and seconds; the seconds are cut, not rounded. A time below
    ''' zero or with more minutes than Parts(0) is not taken.
    ''' </summary>
    Public Property Time As TimeSpan
        Get
            Dim sPart() As String = (Text & ":").Split(":"c)
            Return New TimeSpan(0, CInt(Val(sPart(0))), CInt(Val(sPart(1))))
        End Get
        Set(ByVal value As TimeSpan)
            Dim lMinutes As Long = value.Ticks \ TimeSpan.TicksPerMinute
            If value >= TimeSpan.Zero AndAlso lMinutes <= Parts(0) Then Text = lMinutes & ":" & Format(value.Seconds, "00")
        End Set
    End Property

    Protected Overrides Function PartTexts() As String()
        Dim sPart() As String = Text.Split(":"c)
        Dim sResult(Parts.Length - 1) As String
        For iPart As Integer = 0 To Parts.Length - 1
            sResult(iPart) = FitDigits(If(iPart < sPart.Length, sPart(iPart), ""), Len(CStr(Parts(iPart))))
        Next
        Return sResult
    End Function
End Class

End Namespace
