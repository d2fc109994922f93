Namespace GALRARIX.Options

''' <summary>
''' A label followed by hour, minute and second boxes, left to right, each as wide as set and
''' as high as the control. The hour box is hidden when MaxHours is 0.
''' </summary>
Public Class TimeSelect
    Inherits UserControl

    Private ReadOnly m_oLabel As New Label With {.TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly m_oHours As New NumericUpDown
    Private ReadOnly m_oMinutes As New NumericUpDown
    Private ReadOnly m_oSeconds As New NumericUpDown
    ''' <summary>
    ''' Widths of the label, hour, minute and second boxes, in the order of oParts in Arrange;
    ''' SetWidth's index picks the entry.
    ''' </summary>
    Private m_lWidths() As Long = {100, 50, 50, 50}

    Public Sub New()
        ' The first Arrange sizes the parts to the control's height at creation; OnResize lays
        ' them out again when it changes.
        Controls.AddRange({m_oLabel, m_oHours, m_oMinutes, m_oSeconds})
        Arrange()
    End Sub

    Public Property TimeLabel As String
        Get
            Return m_oLabel.Text
        End Get
        Set(ByVal value As String)
            m_oLabel.Text = value
        End Set
    End Property

    Public Property LabelFont As Font
        Get
            Return m_oLabel.Font
        End Get
        Set(ByVal value As Font)
            m_oLabel.Font = value
        End Set
    End Property

    Public Property TimeFont As Font
        Get
            ' The three boxes are always given the same font, so the minutes box stands for all of
            ' them.
            Return m_oMinutes.Font
        End Get
        Set(ByVal value As Font)
            m_oHours.Font = value
            m_oMinutes.Font = value
            m_oSeconds.Font = value
        End Set
    End Property

    Public Property LabelWidth As Long
        Get
            Return m_lWidths(0)
        End Get
        Set(ByVal value As Long)
            SetWidth(0, value)
        End Set
    End Property

    Public Property BoxWidthHours As Long
        Get
            Return m_lWidths(1)
        End Get
        Set(ByVal value As Long)
            SetWidth(1, value)
        End Set
    End Property

    Public Property BoxWidthMinutes As Long
        Get
            Return m_lWidths(2)
        End Get
        Set(ByVal value As Long)
            SetWidth(2, value)
        End Set
    End Property

    Public Property BoxWidthSeconds As Long
        Get
            Return m_lWidths(3)
        End Get
        Set(ByVal value As Long)
            SetWidth(3, value)
        End Set
    End Property

    Public Property MaxHours As Long
        Get
            Return CLng(m_oHours.Maximum)
        End Get
        Set(ByVal value As Long)
            m_oHours.Maximum = value
            ' Arranging again is needed because a MaxHours of 0 hides the hour box and moves the
            ' minute and second boxes left.
            Arrange()
        End Set
    End Property

    Public Property MaxMinutes As Long
        Get
            Return CLng(m_oMinutes.Maximum)
        End Get
        Set(ByVal value As Long)
            m_oMinutes.Maximum = value
        End Set
    End Property

    Public Property MaxSeconds As Decimal
        Get
            Return m_oSeconds.Maximum
        End Get
        Set(ByVal value As Decimal)
            m_oSeconds.Maximum = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal places of the seconds box; a Maximum such as 59.9 stays whole in either order.
    ''' </summary>
    Public Property SecondsDecimals As Integer
        Get
            Return m_oSeconds.DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            m_oSeconds.DecimalPlaces = value
        End Set
    End Property

    ''' <summary>
    ''' The time in the boxes. Without an hour box all hours go into the minutes. A time below
    ''' zero or with a part above its maximum is not taken; seconds past the decimals are cut.
    ''' </summary>
    Public Property Time As TimeSpan
        Get
            ' Adds the three boxes: hours 1, minutes 2 and seconds 3.5 give 1:02:03.5.
            Return New TimeSpan(CInt(m_oHours.Value), CInt(m_oMinutes.Value), 0) + TimeSpan.FromSeconds(m_oSeconds.Value)
        End Get
        Set(ByVal value As TimeSpan)
            ' Whole minutes in the time: 1:05:07.38 gives 65.
            Dim lMinutes As Long = value.Ticks \ TimeSpan.TicksPerMinute
            ' Without an hour box the hours stay 0, so 65 minutes go into the minutes box whole.
            Dim lHours As Long = If(MaxHours > 0, lMinutes \ 60, 0)
            lMinutes -= lHours * 60
            Dim decScale As Decimal = CDec(10 ^ SecondsDecimals)
            ' The seconds within the minute, cut to SecondsDecimals places: with 1 place, 7.38 s
            ' becomes 73.8 tenths, then 73, then 7.3.
            Dim decSeconds As Decimal = Decimal.Truncate((value.Ticks Mod TimeSpan.TicksPerMinute) * decScale / TimeSpan.TicksPerSecond) / decScale
            ' All parts are checked before any box is set, so a rejected time leaves every box as
            ' it was; a NumericUpDown throws on a Value outside its range.
            If value < TimeSpan.Zero OrElse lHours > MaxHours OrElse lMinutes > MaxMinutes OrElse decSeconds > MaxSeconds Then Exit Property
            m_oHours.Value = lHours
            m_oMinutes.Value = lMinutes
            m_oSeconds.Value = decSeconds
        End Set
    End Property

    Private Sub SetWidth(ByVal iIndex As Integer, ByVal lWidth As Long)
        m_lWidths(iIndex) = lWidth
        Arrange()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Arrange()
    End Sub

    Private Sub Arrange()
        Dim iLeft As Integer = 0
        Dim oParts() As Control = {m_oLabel, m_oHours, m_oMinutes, m_oSeconds}
        ' A hidden hour box takes no room: with widths 100, 50, 50, 50 and MaxHours 0, the label
        ' spans 0–100, minutes 100–150 and seconds 150–200.
        m_oHours.Visible = MaxHours > 0
        For iPart As Integer = 0 To 3
            If iPart <> 1 OrElse MaxHours > 0 Then
                ' Each part fills the control's full client height; any width past the last box
                ' stays empty.
                oParts(iPart).SetBounds(iLeft, 0, CInt(m_lWidths(iPart)), ClientSize.Height)
                iLeft += CInt(m_lWidths(iPart))
            End If
        Next
    End Sub
End Class

End Namespace
